' Runs the options window. It brands the window for the program kind, translates every caption
' into the chosen interface language, and passes each control's change straight to pSettings,
' frmMain's properties or the audio-source table. Handlers that check AfterNew ignore changes
' raised during InitializeComponent. Load then fills the controls from the saved state, so the
' handlers it triggers only write back what is already stored. Audio previews share the player bsp
' and frmMain.conAudioState with the bells. Settings and the audio-source table are written to
' disk only when the form closes.
Imports System.IO.Ports
Imports System.Text

Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.Data.OleDb


Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Supplies the place list (dvYishuvim) that Load binds to both cmbYishuvim and
    ''' txtAreaAlarmStr.
    ''' </summary>
    Private cYishuvim1 As New cYishuvimAreas.cYishuvimAreas("sfjskjfs45395")
    ''' <summary>
    ''' Tracks whether the siren preview should be playing. btnPlaySiren_Click flips it before each
    ''' call, so the first click plays and the second stops.
    ''' </summary>
    Dim myPlay_Or_Stop As Boolean = False
    ''' <summary>
    ''' Sets the logo, the contact link texts and which pages are offered for the program kind. Load
    ''' calls it before the language is applied. Any other kind leaves the designer's defaults. The
    ''' first two kinds also force pSettings.InterfaceLanguage to 0.
    ''' </summary>
    Public WriteOnly Property conProgKind() As String
        Set(ByVal value As String)
            Select Case value
                Case "Alarm_Doe", "Alarm_Pub"
                    Me.pctLogo.BackgroundImage = My.Resources.Smart_Bell_logo
                    lnkMail.Text = "support@vendor-one.example"
                    lnkWebsite.Text = "http://www.vendor-one.example"
                    pSettings.InterfaceLanguage = 0

                    rbnCleverSign.Visible = False
                    rbnSiren.Visible = False
                    lblAuthor.Visible = False
                Case "Alarm_IL"
                    Me.pctLogo.BackgroundImage = My.Resources.Smart_Alarm_logo
                    lnkMail.Text = "info@vendor-two.example"
                    lnkWebsite.Text = "http://www.vendor-two.example"
                    rbnCleverSign.Visible = True
                    rbnSiren.Visible = True
                    lblAuthor.Visible = True


                Case "Alarm_Puzzle"
                    Me.pctLogo.BackgroundImage = My.Resources.puzzle_alarm
                    lnkMail.Text = "care@partner-three.example"
                    lnkWebsite.Text = "https://partner-three.example/cc/agent"
                    rbnCleverSign.Visible = True
                    rbnSiren.Visible = False
                    lblAuthor.Visible = False


            End Select

        End Set
    End Property

    ''' <summary>
    ''' Starts or stops the siren preview through the shared player. When the client status is
    ''' "Status_Off", it beeps and returns, so neither the player nor the button image changes.
    ''' </summary>
    Private Sub Play_Or_Stop_Sub(ByVal sel_Play_Or_Stop As Boolean)
        If frmMain.conClientStatus = "Status_Off" Then
            Beep()
            Exit Sub
        End If



        Try
            ' While the preview plays, frmMain's siren-check timer is held off and conAudioState
            ' is 5, so the rest of the program sees the alarm sound in use. Stopping re-enables
            ' the timer and returns the state to 0.
            If sel_Play_Or_Stop Then
                frmMain.tmrCheckSiren.Enabled = False
                frmMain.conAudioState = 5

                ' The file is MainPath\Alarms\ plus the chosen name, matching where
                ' btnAlarmSound_Click copies it. The volume is read with Val from row 5 of
                ' dvAudioSourcesEnable.
                bsp.Play_Playlist(New String() {MainPath & "Alarms\" & pSettings.AlarmSoundFileName}, Val(dvAudioSourcesEnable(5)("Volume")), False)

                btnPlaySiren.Image = My.Resources.Z_Pause
            Else
                frmMain.tmrCheckSiren.Enabled = True
                frmMain.conAudioState = 0
                bsp.CloseClip()
                btnPlaySiren.Image = My.Resources.Z_Play

            End If
        Catch ex As Exception
            ' Any player error is shown to the user rather than thrown to the event handler.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Repaints only once the audio-source table has been loaded. Before that, it returns without
    ''' doing anything.
    ''' </summary>
    Public Sub RefreshBinding()

        If dtAudioSources Is Nothing Then
            Exit Sub
        End If
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Binds a grid to dtAudioSources and lays it out. The source name and volume come first,
    ''' followed by the six area columns named "0" to "5". Any error is swallowed, which leaves the
    ''' remaining layout steps undone.
    ''' </summary>
    Private Sub SetDG(ByRef selDg As DataGridView)
        Try
            ' Re-applies the current language so the captions set below use the same translation
            ' as the rest of the form.
            conInterfaceLanguage = InterfaceLanguage

            Dim updateMode As DataSourceUpdateMode =
                DataSourceUpdateMode.OnPropertyChanged

            With selDg
                .DataSource = dtAudioSources

                ' Every column is shown first. ID and the six area columns are then hidden, so
                ' only the name and volume columns stay visible.
                For i As Short = 0 To .Columns.Count - 1
                    .Columns.Item(i).Visible = True
                    .Columns.Item(i).SortMode = DataGridViewColumnSortMode.Programmatic
                Next

                .Columns.Item("ID").Visible = False

                For i As Short = 0 To 5
                    .Columns.Item(i.ToString).Visible = False
                Next

                .Columns.Item("Name").Width = 100
                .Columns.Item("Volume").Width = 50
                For i As Short = 0 To 5
                    .Columns.Item(i.ToString).Width = 75
                    .Columns.Item(i.ToString).HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter

                Next

                ' Areas_Names holds the six area captions joined by "!@!". For example,
                ' "N!@!S!@!E!@!W!@!C!@!H" gives the headers N to H for columns "0" to "5". Fewer
                ' than six parts makes Names(i) throw, and the catch below ends the layout there.
                Dim Names() As String = Split(pSettings.Areas_Names, "!@!")

                For i As Short = 0 To 5
                    .Columns.Item(i.ToString).HeaderText = Names(i)
                Next

                .Columns.Item("Name").DisplayIndex = 0
                .Columns.Item("Volume").DisplayIndex = 1

                ' Column "0" goes to display position 2, and so on up to column "5" at position 7,
                ' after Name (0) and Volume (1).
                For i As Short = 0 To 5
                    .Columns.Item(i.ToString).DisplayIndex = i + 2
                Next

                .RowHeadersVisible = False
                .Columns.Item("Name").HeaderText = SelectValue("מקור", InterfaceLanguage) & vbNewLine & SelectValue("השמע", InterfaceLanguage)
                .Columns.Item("Volume").HeaderText = SelectValue("עוצמת", InterfaceLanguage) & vbNewLine & SelectValue("השמע", InterfaceLanguage)
            End With
        Catch ex As Exception
            ex = ex
        End Try
    End Sub
    ''' <summary>
    ''' Stores the language code, passes it to the licence control and re-translates every caption
    ''' with SelectValue. The codes are 0 for English, 1 for Hebrew and 2 for Arabic, matching the
    ''' three language buttons. Another value changes the texts but leaves the direction and font as
    ''' they were.
    ''' </summary>
    Public WriteOnly Property conInterfaceLanguage() As Byte
        Set(ByVal value As Byte)

            InterfaceLanguage = value
            uc1.prInterfaceLanguage = value

            BtnOK.Text = SelectValue("סגור", InterfaceLanguage)
            btnTeamViewer.Text = SelectValue("שליטה מרחוק", InterfaceLanguage)
            chkShowSimulationButton.Text = SelectValue("הצג זמן מדומה", InterfaceLanguage)

            btnSelectMediaFolder.Text = SelectValue("בחר תיקיית מדיה", InterfaceLanguage)
            chkShowRestartBtn.Text = SelectValue("כפתור אתחול", InterfaceLanguage)

            btnCheckLicenceStatus.Text = SelectValue("בדוק מצב רישיון", InterfaceLanguage)
            btnImport.Text = SelectValue("ייבא רישיון", InterfaceLanguage)

            lblLang.Text = SelectValue("בחירת שפת מימשק", InterfaceLanguage)
            lblLicence.Text = SelectValue("רישיון תוכנה", InterfaceLanguage)
            lblLocation.Text = SelectValue("בחירת מיקום גיאוגרפי", InterfaceLanguage)
            lblOthers.Text = SelectValue("שונות", InterfaceLanguage)

            lnkUpdate.Text = SelectValue("עדכן את התוכנה", InterfaceLanguage)

            lblAuthor.Text = SelectValue("פיתוח התוכנה - חברה לדוגמה" & vbNewLine &
                                "רחוב הדוגמה 1 עיר לדוגמה 0000000" & vbNewLine &
                                "ישראל  טל' 000-0000000", InterfaceLanguage)

            ' The language choices are written in their own script rather than translated, so each
            ' stays readable whatever the current language.
            rbnEnglish.Text = "English"
            rbnEY.Text = SelectValue("ישראל", InterfaceLanguage)


            rbnHebrew.Text = "עברית"
            rbnArabic.Text = "عربيه"

            rbnHL.Text = SelectValue("חו״ל", InterfaceLanguage)
            rbnJewishNo.Text = SelectValue("לועזי בלבד", InterfaceLanguage)
            rbnJewishYes.Text = SelectValue("לועזי ועברי", InterfaceLanguage)
            rbnSiren.Text = SelectValue("התרעות", InterfaceLanguage)
            rbnManuelBell_audioDevices.Text = SelectValue("צלצול ידני + התקן שמע", InterfaceLanguage)
            rbnMusicFolder.Text = SelectValue("נגן מוסיקה", InterfaceLanguage)
            rbnCleverSign.Text = SelectValue("הצג החכם", InterfaceLanguage)

            Me.Text = ""

            btnSelectManuelAlarmFile.Text = SelectValue("בחר", InterfaceLanguage)
            btnSelMusicDirectory.Text = SelectValue("בחר", InterfaceLanguage)
            grpUserAlarm.Text = SelectValue("צלצול ידני", InterfaceLanguage)
            grpMusicFolder.Text = SelectValue("נגן מוסיקה", InterfaceLanguage)
            lblVolume_MusicFolder.Text = SelectValue("עוצמה", InterfaceLanguage)
            lblVolume_UserAlram.Text = SelectValue("עוצמה", InterfaceLanguage)
            Label1.Text = SelectValue("עוצמה", InterfaceLanguage)

            rbnCheckOrefWeb.Text = SelectValue("התרעות פקוד העורף", InterfaceLanguage)
            rbnCheckTestWeb.Text = SelectValue("בדיקת מערכת", InterfaceLanguage)
            rbnDontCheck.Text = SelectValue("ללא התרעות", InterfaceLanguage)

            lblAlarms.Text = SelectValue("התרעות", InterfaceLanguage)
            lblAdvanceOptions.Text = SelectValue("אפשרויות", InterfaceLanguage)

            Label3.Text = SelectValue("שם המקום", InterfaceLanguage)
            Label4.Text = SelectValue("איזור התרעה", InterfaceLanguage)
            btnAlarmSound.Text = SelectValue("בחר קובץ התרעה", InterfaceLanguage)
            chkInternet.Text = SelectValue("חיבור אינטרנט", InterfaceLanguage)
            lblAudioDevices.Text = SelectValue("התקן השמע לצלצולים", InterfaceLanguage)
            rbnLanguage.Text = SelectValue("שפת מימשק", InterfaceLanguage)
            rbnCalendar.Text = SelectValue("לוח שנה", InterfaceLanguage)

            rbnLicence.Text = SelectValue("רישיון תוכנה", InterfaceLanguage)
            rbnAbout.Text = SelectValue("אודות", InterfaceLanguage)

            rbnOther.Text = SelectValue("שונות", InterfaceLanguage)
            rbnFeedback.Text = SelectValue("משוב", InterfaceLanguage)
            lblFeedBack.Text = SelectValue("שלח משוב", InterfaceLanguage)
            lblEmailAddress.Text = SelectValue("כתובת דוא" & Chr(34) & "ל", InterfaceLanguage)
            lblFeedBackTitle.Text = SelectValue("תוכן המכתב", InterfaceLanguage)
            btnSendFeedback.Text = SelectValue("שלח", InterfaceLanguage)
            chkShowCalendar.Text = SelectValue("הצג לוח שנה", InterfaceLanguage)


            ToolTip1.SetToolTip(btnSelectManuelAlarmFile, SelectValue("בחר צלצול ידני להשמעה מיידית", InterfaceLanguage))

            ' Hebrew and Arabic lay the form out right to left.
            Select Case InterfaceLanguage
                Case 1, 2
                    Me.RightToLeft = Windows.Forms.RightToLeft.Yes
                Case 0
                    Me.RightToLeft = Windows.Forms.RightToLeft.No
            End Select
            ' Each language gets its own font name, applied by changeFontName from the form down.
            Select Case InterfaceLanguage
                Case 1
                    changeFontName("Arial", 1, Me)
                Case 2
                    changeFontName("Sakkal majalla", 1, Me)
                Case 0
                    changeFontName("Arial", 1, Me)
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Acts only while the combo has focus. This keeps Load's Items.Clear and its setting of the
    ''' text from overwriting the saved device.
    ''' </summary>
    Private Sub cmbAlarmDevices_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAudioDevices.SelectedIndexChanged
        If cmbAudioDevices.Focused = False Then
            Exit Sub
        End If

        If (cmbAudioDevices.SelectedIndex < 0) Then
            Exit Sub
        End If

        ' The player is given frmMain's window handle before its device changes.
        bsp.prWinInt = frmMain.Handle.ToInt32
        ' The combo lists only enabled devices, so its index can differ from the device's position
        ' in AudioDeviceArr. The player gets the index found by name, while pSettings keeps the
        ' combo index and the name.
        bsp.prAudioDeviceIndex = GetAudioIndexByName(cmbAudioDevices.Text)
        pSettings.AudioDeviceIndex = cmbAudioDevices.SelectedIndex
        pSettings.AudioDeviceName = cmbAudioDevices.Text

    End Sub

    ''' <summary>
    ''' Stays False while InitializeComponent sets the designer values. Handlers that check it
    ''' ignore those changes.
    ''' </summary>
    Dim AfterNew As Boolean = False
    ''' <summary>
    ''' The licence data control. New places it on the licence page, and Load and the licence-offer
    ''' path fill it with the client id.
    ''' </summary>
    Private uc1 As New ucLicenceData


    Public Sub New()
        InitializeComponent()
        AfterNew = True

        ' The licence control sits just below lblLicence. It stays left to right even when the
        ' form is right to left, and is brought in front of the page's other controls.
        tpLicence.Controls.Add(uc1)
        uc1.Location = New Point(0, lblLicence.Height)
        uc1.RightToLeft = Windows.Forms.RightToLeft.No
        uc1.BringToFront()

        ' Sets the layout direction before Load, so the window opens in the right direction.
        Select Case frmMain.ConInterfaceLanguage
            Case 1, 2
                Me.RightToLeft = Windows.Forms.RightToLeft.Yes
            Case 0
                Me.RightToLeft = Windows.Forms.RightToLeft.No
        End Select


    End Sub

    ''' <summary>
    ''' Changes the language for both frmMain and this window. When Load checks this button, it runs
    ''' again with the language already in force.
    ''' </summary>
    Private Sub rbnEnglish_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnEnglish.CheckedChanged
        If Not AfterNew Then Exit Sub
        If rbnEnglish.Checked Then
            frmMain.ConInterfaceLanguage = 0
            conInterfaceLanguage = 0

        End If
    End Sub

    Private Sub rbnHebrew_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnHebrew.CheckedChanged
        If Not AfterNew Then Exit Sub
        If rbnHebrew.Checked Then
            frmMain.ConInterfaceLanguage = 1
            conInterfaceLanguage = 1

        End If
    End Sub

    ''' <summary>
    ''' Saves the settings and the audio-source table, including any volumes changed here, then
    ''' stops the siren preview. When the client status is "Status_Off", that stop only beeps.
    ''' </summary>
    Private Sub frmOptions_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        pSettings.SaveSettings(MainPath & "Setting.txt")
        SaveAudioSourcesFile(MainPath & "GeneralData\AudioSources.dat", dtAudioSources)
        Play_Or_Stop_Sub(False)

        ' Clears the flag that Load set, so the rest of the program knows the window is closed.
        frm_Options_Visible = False
    End Sub

    Private Sub frmOptions_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles Me.Invalidated
    End Sub

    Private Sub frmOptions_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
    End Sub

    ''' <summary>
    ''' Load runs after AfterNew is True, so each Checked or Text it sets also runs that control's
    ''' handler. The order matters: branding, then the language, then the controls that reflect
    ''' saved state.
    ''' </summary>
    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        frm_Options_Visible = True
        conProgKind = Prog_Kind
        conInterfaceLanguage =
            frmMain.ConInterfaceLanguage
        RefreshBinding()

        Select Case InterfaceLanguage
            Case 1
                Me.rbnHebrew.Checked = True
            Case 0
                Me.rbnEnglish.Checked = True
            Case 2
                Me.rbnArabic.Checked = True
        End Select

        ' The Hebrew choice can be picked only for the "Alarm_IL" kind, though a saved Hebrew
        ' language still shows as checked.
        rbnHebrew.Enabled = Prog_Kind = "Alarm_IL"
        ' The location's region decides which of the Israel and abroad buttons starts checked.
        Select Case IsChool(frmMain.conLocation)
            Case False
                Me.rbnEY.Checked = True
            Case True
                Me.rbnHL.Checked = True
        End Select

        Select Case frmMain.conIsJewish
            Case False
                Me.rbnJewishNo.Checked = True
            Case True
                Me.rbnJewishYes.Checked = True
        End Select

        txtTestAddress.Text = pSettings.AlarmTestAddress
        lblAlarmSound.Text = pSettings.AlarmSoundFileName

        ' Binding the text box to the same DataView as the combo makes it show the area number of
        ' whichever place is current. Never stops edits in the box from writing back to the list.
        cmbYishuvim.DataSource = cYishuvim1.dvYishuvim
        cmbYishuvim.DisplayMember = "Name"

        txtAreaAlarmStr.DataBindings.Clear()
        txtAreaAlarmStr.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.cYishuvim1.dvYishuvim, "Area_a_Num", True, System.Windows.Forms.DataSourceUpdateMode.Never))


        ' Setting the text selects the matching place when the list has one, which moves the bound
        ' row. This happens without focus, so the text handler does not resave it.
        cmbYishuvim.Text = pSettings.AlarmYishuv
        Dim tmpstr As String = frmMain.conCheckWebState
        ' Only "Oref", "Test" and "None" check a button. Any other state leaves all three
        ' unchecked and the siren button as designed.
        Select Case tmpstr
            Case "Oref"
                rbnCheckOrefWeb.Checked = True
                btnPlaySiren.Enabled = True
            Case "Test"
                rbnCheckTestWeb.Checked = True
                btnPlaySiren.Enabled = True
            Case "None"
                rbnDontCheck.Checked = True
                btnPlaySiren.Enabled = True
        End Select

        chkUnique_Media_Path.Checked = pSettings.Unique_Media_Path
        lblMediaFolder.Text = MainMediaPath
        chkShowRestartBtn.Checked = pSettings.ShowRestartBtn

        chkInternet.Checked = frmMain.conInternetConnection

        chkShowCalendar.Checked = pSettings.ShowCalendar

        txtSupportPhone.Text = pSettings.Support_Phone
        txtPass.Visible = False
        btnSavePassword.Visible = False

        ' Refreshes the device arrays before the combo is rebuilt from them.
        Update_Audio_Devices()

        cmbAudioDevices.Items.Clear()


        ' Empty entries and disabled devices are skipped. When no device is enabled, the combo
        ' text is cleared instead of showing the saved name.
        If AudioDeviceEnableCount > 0 Then
            For i As Short = 0 To AudioDeviceArr.Count - 1
                If AudioDeviceArr(i) Is Nothing Then Continue For

                If AudioDeviceEnable(i) Then
                    cmbAudioDevices.Items.Add(AudioDeviceArr(i))

                End If
            Next i

            cmbAudioDevices.Text = pSettings.AudioDeviceName
        Else
            cmbAudioDevices.Text = ""
        End If


        ' Rows 3 and 4 of dvAudioSourcesEnable hold the manual bell and music folder volumes.
        ' NumericUpDown throws if the value is outside its Minimum..Maximum.
        nudMauelBellVolume.Value = dvAudioSourcesEnable.Item(3)("Volume")
        nudMusicDir.Value = dvAudioSourcesEnable.Item(4)("Volume")

        ' A saved index past the end of the rebuilt list is reset to 0. For example, index 3 with
        ' two devices listed becomes 0.
        If pSettings.AudioDeviceIndex > cmbAudioDevices.Items.Count - 1 Then
            pSettings.AudioDeviceIndex = 0
        End If

        ' A missing device name becomes an empty string, so code that reads the name later does
        ' not get Nothing.
        If pSettings.AudioDeviceName Is Nothing Then
            pSettings.AudioDeviceName = ""
        End If

        lblManuelAlarmFile.Text = pSettings.ManuelFileName
        lblMusicDirectory.Text = pSettings.SelMusicDir

        uc1.SetData(frmMain.prClientId)

    End Sub

    ''' <summary>
    ''' Builds a mailto URI from the address, subject and body, and hands it to the shell. The shell
    ''' opens it with the registered mail program.
    ''' </summary>
    Private Sub SendMailByDefaultProgram(ByVal Address As String, ByVal Subject As String, ByVal Body As String)
        Dim TempSB As New System.Text.StringBuilder

        With TempSB
            .Append("mailto:" & Address)
            .Append("?subject=" & Subject)
            .Append("&body=" & Body)
            System.Diagnostics.Process.Start(.ToString)
        End With
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Me.Close()
    End Sub

    Private Sub lblLicenceState_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub lblLicenceState_CursorChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Opens the mail program at the support address for the program kind. An unknown kind leaves
    ''' the address empty.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMail.LinkClicked

        Dim tmpMail As String = ""

        Try
            Select Case Prog_Kind
                Case "Alarm_IL"
                    tmpMail = "info@vendor-two.example"
                Case "Alarm_Puzzle"
                    tmpMail = "info@vendor-two.example"
                Case "Alarm_Doe", "Alarm_Pub"
                    tmpMail = "support@vendor-one.example"
            End Select

            Process.Start("mailto:" & tmpMail)

        Catch ex As Exception
            MsgBox(ex.Message)
            Clipboard.Clear()
            Clipboard.SetText(tmpMail)
            MsgBox(SelectValue("כתובת הדוא""ל הועתקה ללוח המחשב", InterfaceLanguage))
        End Try

    End Sub

    ''' <summary>
    ''' Opens the product's website for the program kind in the default browser. An unknown kind
    ''' opens nothing.
    ''' </summary>
    Private Sub lnkWebsite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWebsite.LinkClicked
        Try
            Select Case Prog_Kind
                Case "Alarm_IL"
                    Process.Start("http://www.vendor-two.example")

                Case "Alarm_Puzzle"
                    Process.Start("http://www.vendor-two.example")

                Case "Alarm_Doe", "Alarm_Pub"
                    Process.Start("http://www.vendor-one.example")

            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub rbnPages_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnAbout.CheckedChanged, rbnLanguage.CheckedChanged, rbnFeedback.CheckedChanged, rbnLicence.CheckedChanged, rbnSiren.CheckedChanged, rbnCleverSign.CheckedChanged, rbnCalendar.CheckedChanged, rbnManuelBell_audioDevices.CheckedChanged, rbnMusicFolder.CheckedChanged, rbnOther.CheckedChanged
        ' The buttons stand in the order of Tc1's pages.
        Dim Buttons() As RadioButton = {rbnAbout, rbnLanguage, rbnFeedback, rbnLicence, rbnSiren, rbnCleverSign, rbnCalendar, rbnManuelBell_audioDevices, rbnMusicFolder, rbnOther}
        ' Each change in the group raises this event twice: once for the button that is unchecked
        ' and once for the one that is checked. Only the checked one switches the page. For
        ' example, checking rbnLicence selects page 3 of Tc1.
        If Not CType(sender, RadioButton).Checked Then Exit Sub
        Tc1.SelectedIndex = Array.IndexOf(Buttons, CType(sender, RadioButton))
        ' A program that is not registered is offered the licence request form.
        If sender Is rbnLicence AndAlso (frmMain.conClientStatus = "Status_Unregistered" Or frmMain.conClientStatus = "Status_No_File") Then
            Dim frm As New frmOfferLicence
            frm.prInterfaceLanguage = InterfaceLanguage
            frm.uc1.SetData(frmMain.prClientId)
            frm.ShowDialog(Me)
            ' The dialog may change the client's licence data, so the page's copy is filled again
            ' once it closes.
            uc1.SetData(frmMain.prClientId)
        End If
    End Sub

    ''' <summary>
    ''' Same as the English and Hebrew handlers, with language code 2.
    ''' </summary>
    Private Sub rbnArabic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnArabic.CheckedChanged
        If Not AfterNew Then Exit Sub
        If rbnArabic.Checked Then
            frmMain.ConInterfaceLanguage = 2
            conInterfaceLanguage = 2

        End If
    End Sub

    Private Sub rbnEY_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnEY.CheckedChanged, rbnHL.CheckedChanged
        ' Israel or abroad is the place's region (IsChool); the place keeps its coordinates.
        If Not AfterNew OrElse IsChool(frmMain.conLocation) = rbnHL.Checked Then Exit Sub
        ' The place is read, changed and assigned back, so frmMain's property setter runs with the
        ' new region.
        Dim Place As CSS.PlaceProperties = frmMain.conLocation
        Place.sRegion = If(rbnHL.Checked, "", "Israel")
        frmMain.conLocation = Place
    End Sub

    Private Sub rbnJewish_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnJewishYes.CheckedChanged, rbnJewishNo.CheckedChanged
        ' Only the button being checked acts, so each choice writes frmMain.conIsJewish once.
        If Not AfterNew OrElse Not CType(sender, RadioButton).Checked Then Exit Sub
        frmMain.conIsJewish = rbnJewishYes.Checked
    End Sub

    Private Sub rbnCheckWeb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnCheckOrefWeb.CheckedChanged, rbnCheckTestWeb.CheckedChanged, rbnDontCheck.CheckedChanged
        ' Only the checked button acts, setting frmMain's alert-source state to the matching
        ' constant.
        If Not AfterNew OrElse Not CType(sender, RadioButton).Checked Then Exit Sub
        If sender Is rbnCheckOrefWeb Then frmMain.conCheckWebState = CheckWeb_Oref
        If sender Is rbnCheckTestWeb Then frmMain.conCheckWebState = CheckWeb_Test
        If sender Is rbnDontCheck Then frmMain.conCheckWebState = CheckWeb_None
    End Sub

    Private Sub chkShowCalendar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowCalendar.CheckedChanged
        ' prShowCalendar also keeps the value in pSettings.
        frmMain.ucMain1.prShowCalendar = chkShowCalendar.Checked
    End Sub

    ''' <summary>
    ''' There is no AfterNew check here. Load sets the box from pSettings, so the value written back
    ''' is the saved one, and the toolbar button follows it.
    ''' </summary>
    Private Sub chkShowRestartBtn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowRestartBtn.CheckedChanged
        pSettings.ShowRestartBtn = chkShowRestartBtn.Checked
        frmMain.tsbRestart.Visible = chkShowRestartBtn.Checked
    End Sub

    ''' <summary>
    ''' Shows or hides frmMain's simulation button for this session only. Nothing stores the choice
    ''' in pSettings.
    ''' </summary>
    Private Sub chkShowSimulationButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowSimulationButton.CheckedChanged
        frmMain.tsbSimulation.Visible = chkShowSimulationButton.Checked
    End Sub

    ''' <summary>
    ''' frmMain keeps the internet-connection setting.
    ''' </summary>
    Private Sub chkInternet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInternet.CheckedChanged
        frmMain.conInternetConnection = chkInternet.Checked
    End Sub

    ''' <summary>
    ''' Only stored here. The media path itself is chosen with btnSelectMediaFolder.
    ''' </summary>
    Private Sub chkUnique_Media_Path_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUnique_Media_Path.CheckedChanged
        pSettings.Unique_Media_Path = chkUnique_Media_Path.Checked
    End Sub

    Private Sub txtSupportPhone_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSupportPhone.TextChanged
        ' The designer's sample text, set before AfterNew, is not kept.
        If AfterNew Then pSettings.Support_Phone = txtSupportPhone.Text
    End Sub

    ''' <summary>
    ''' The test address is kept only once AfterNew is True, as with the support phone.
    ''' </summary>
    Private Sub txtTestAddress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTestAddress.TextChanged
        If AfterNew Then pSettings.AlarmTestAddress = txtTestAddress.Text
    End Sub

    Private Sub cmbYishuvim_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbYishuvim.SelectedIndexChanged, cmbYishuvim.TextChanged
        ' Load fills and sets the combo too; as in cmbAudioDevices, only a change made while it has
        ' focus is kept. txtAreaAlarmStr follows the place through its binding.
        If cmbYishuvim.Focused Then pSettings.AlarmYishuv = cmbYishuvim.Text
    End Sub

    Private Sub nudMauelBellVolume_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMauelBellVolume.ValueChanged
        ' Volumes are written into the audio-source view that FormClosed saves. Load's own setting
        ' of the value writes back the same number.
        If AfterNew Then dvAudioSourcesEnable(AudioState_UserAlarm)("Volume") = nudMauelBellVolume.Value
    End Sub

    Private Sub nudMusicDir_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMusicDir.ValueChanged
        If AfterNew Then dvAudioSourcesEnable(AudioState_MusicDir)("Volume") = nudMusicDir.Value
    End Sub

    ''' <summary>
    ''' An empty name from SelectFileName means nothing was chosen, and the setting is left as it
    ''' was.
    ''' </summary>
    Private Sub btnSelectManuelAlarmFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectManuelAlarmFile.Click
        ' The file is copied into the media folder and kept by name, as the events keep theirs.
        Dim FileName As String = SelectFileName(lblManuelAlarmFile.Text, "mp3", MainMediaPath, New OpenFileDialog, SelectValue("הקובץ הנבחר הוא מספריה אחרת. העתק לספריית המדיה?", InterfaceLanguage))
        If FileName = "" Then Exit Sub
        pSettings.ManuelFileName = FileName
        lblManuelAlarmFile.Text = FileName
    End Sub

    ''' <summary>
    ''' Starts the folder dialog at the current music folder. Cancelling keeps both the setting and
    ''' the label unchanged.
    ''' </summary>
    Private Sub btnSelMusicDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelMusicDirectory.Click
        Dim dir As New FolderBrowserDialog
        dir.SelectedPath = lblMusicDirectory.Text
        If dir.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        pSettings.SelMusicDir = dir.SelectedPath
        lblMusicDirectory.Text = dir.SelectedPath
    End Sub

    Private Sub btnPlayUserAlarm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlayUserAlarm.Click, btnPlayMusicFolder.Click
        ' As in the siren preview, nothing plays while the licence is off. The bells wait while a
        ' preview plays; either button stops whatever preview is playing.
        If frmMain.conClientStatus = "Status_Off" Then
            Beep()
        ElseIf frmMain.conAudioState = AudioState_UserAlarm Or frmMain.conAudioState = AudioState_MusicDir Then
            frmMain.conAudioState = AudioState_Bell
            bsp.CloseClip()
        ElseIf sender Is btnPlayUserAlarm Then
            frmMain.conAudioState = AudioState_UserAlarm
            ' The user alarm plays from the media folder at the volume now shown, not at the one
            ' read from the table.
            bsp.Play_Playlist(New String() {MainMediaPath & pSettings.ManuelFileName}, nudMauelBellVolume.Value, False)
        Else
            frmMain.conAudioState = AudioState_MusicDir
            ' The music preview plays the chosen folder through the player's own Play, with the
            ' folder and volume set first.
            bsp.prMusicDir = pSettings.SelMusicDir
            bsp.prVolume = nudMusicDir.Value
            bsp.Play()
        End If
    End Sub

    Private Sub btnSelectMediaFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectMediaFolder.Click
        Dim dir As New FolderBrowserDialog
        dir.SelectedPath = MainMediaPath
        If dir.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' The path ends in "\" as Read_Media_Path gives it.
        MainMediaPath = dir.SelectedPath & "\"
        ' Save_Media_Path stores the new folder, so the rest of the program finds the media there.
        Save_Media_Path(MainMediaPath)
        lblMediaFolder.Text = MainMediaPath
    End Sub

    ''' <summary>
    ''' An empty name from SelectFileName leaves the alarm sound unchanged.
    ''' </summary>
    Private Sub btnAlarmSound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlarmSound.Click
        ' The siren plays MainPath\Alarms\<AlarmSoundFileName>, so the file is copied there.
        Dim FileName As String = SelectFileName(lblAlarmSound.Text, "mp3", MainPath & "Alarms\", New OpenFileDialog, SelectValue("הקובץ הנבחר הוא מספריה אחרת. העתק לספריית המדיה?", InterfaceLanguage))
        If FileName = "" Then Exit Sub
        pSettings.AlarmSoundFileName = FileName
        lblAlarmSound.Text = FileName
    End Sub

    Private Sub btnPlaySiren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlaySiren.Click
        ' The flag flips even when Play_Or_Stop_Sub beeps and returns.
        myPlay_Or_Stop = Not myPlay_Or_Stop
        Play_Or_Stop_Sub(myPlay_Or_Stop)
    End Sub

    Private Sub btnCheckLicenceStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckLicenceStatus.Click
        ' The answer comes back through Clients_List_Downloaded, which frmMain turns into conClientStatus.
        ClientStatus1.clients_List_request()
    End Sub

    ''' <summary>
    ''' Cancelling the dialog changes nothing. File.Copy errors are not caught here.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Dim ofd As New OpenFileDialog
        If ofd.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' ClientStatus1 reads its list from prMainPath & prLocalFilename.
        IO.File.Copy(ofd.FileName, ClientStatus1.prMainPath & "cl_lst.ttt", True)
        ClientStatus1.prLocalFilename = "cl_lst.ttt"
        ' frmMain is told the list has arrived, so it works out the client status from the
        ' imported file as it would from a downloaded one.
        frmMain.Clients_List_Downloaded_Sub(True)
    End Sub

    ''' <summary>
    ''' Shows or hides the password box and its save button together.
    ''' </summary>
    Private Sub btnPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPassword.Click
        txtPass.Visible = Not txtPass.Visible
        btnSavePassword.Visible = txtPass.Visible
    End Sub

    Private Sub btnSavePassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSavePassword.Click
        ' The password the user typed is kept and checked; Password_Is_True follows the check.
        Save_Password_On_Registry(txtPass.Text)
        Check_Password(txtPass.Text)
        txtPass.Visible = False
        btnSavePassword.Visible = False
    End Sub

    ''' <summary>
    ''' Pressing Enter in the password box does the same as the save button.
    ''' </summary>
    Private Sub txtPass_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPass.KeyDown
        If e.KeyCode = Keys.Enter Then btnSavePassword_Click(sender, e)
    End Sub

    Private Sub btnSendFeedback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendFeedback.Click
        ' The letter goes to the address the About page shows; once sent, the box is emptied.
        Try
            Dim myBravozaWS As New Bravoza.WS
            ' The subject uses language 0 whatever the interface language. The recipient is the
            ' address that conProgKind put on the mail link. A False return beeps and keeps the
            ' letter so it can be sent again.
            If myBravozaWS.SendContactUsMail(txtMailAddress.Text, lnkMail.Text, Prog_Kind & " - " & SelectValue("משוב", 0), txtFeedback.Text) Then txtFeedback.Text = "" Else Beep()
        Catch ex As Exception
            MsgBox(ex.Message, , "btnSendFeedback")
        End Try
    End Sub

    Private Sub lnkUpdate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkUpdate.LinkClicked
        ' Newer files in Downloads\ show the new-version icon; its balloon offers the download.
        DownloadNewFiles()
        If Check_if_files_are_newer() Then
            With frmMain.ucMain1.ucMonthlyCal1.ntfINewVersion
                .Visible = True
                ' The balloon's timeout is 10000 ms, 10 seconds.
                .ShowBalloonTip(10000)
            End With
        End If
    End Sub

    ''' <summary>
    ''' The event arguments are passed as Nothing, which the website handler does not read.
    ''' </summary>
    Private Sub btnProspect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProspect.Click, pctCleverSign.Click, pctCleverSignLogo.Click
        ' The product's site, as the About page links it.
        lnkWebsite_LinkClicked(sender, Nothing)
    End Sub

    Private Sub tsbHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHelp.Click
        ' Help is the About page with the support contacts.
        rbnAbout.Checked = True
    End Sub

    Private Sub btnTeamViewer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTeamViewer.Click
        ' Remote support runs TeamViewer's QuickSupport from the program's folder.
        Try
            Process.Start(MainPath & "TeamViewerQS.exe")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnInstallFonts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInstallFonts.Click
        ' Opens the program's Fonts folder (the Arabic "Sakkal majalla") for installing.
        Try
            Process.Start(MainPath & "Fonts\")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the logical drive roots, one per line, for example "C:\" and "D:\" on two lines.
    ''' </summary>
    Private Sub btnShowDrives_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowDrives.Click
        MsgBox(Join(IO.Directory.GetLogicalDrives(), vbCrLf))
    End Sub

End Class
