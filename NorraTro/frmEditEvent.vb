' A modal editor for one scheduled event: a bell that plays a list of audio files for a set number
' of seconds, or a music event that plays a whole folder until an end time. The caller sets
' prInterfaceLanguage, prIsJewish and prEvent_Type to localise the form and pick the mode, then
' reads IsOkExit after the form closes. Start time, duration and end time are kept in step by
' change handlers that use Focused to tell user edits from changes made in code, so no handler
' loops. Preview playback goes through bsp, and PlayPause is shared by both play buttons and reset
' by StopPlay.
Imports System.Windows.Forms


Public Class frmEditEvent
    ''' <summary>
    ''' Set to True only in btnOK_Click, just before Close. It is reset to False on each Load, so
    ''' closing the form any other way leaves it False.
    ''' </summary>
    Public IsOkExit As Boolean

    Private AfterLoad As Boolean = False

    ''' <summary>
    ''' True means nothing is playing, so the next click on either play button starts playback. Both
    ''' buttons share this flag, so clicking one while the other is playing stops playback instead.
    ''' </summary>
    Dim PlayPause As Boolean = True

    ''' <summary>
    ''' Value 1 also selects right-to-left message boxes in btnOK_Click.
    ''' </summary>
    Dim InterfaceLanguage As Byte

    Dim myIsJewish As Boolean

    Dim myEvent_Type As Byte


    ''' <summary>
    ''' Value 1 is the folder-music mode, with the end time editable and the duration locked. Value
    ''' 0 is the bell mode, with the duration editable and the end time locked. Any other value is
    ''' stored but leaves the controls as they are.
    ''' </summary>
    Property prEvent_Type() As Byte
        Get
            Return myEvent_Type
        End Get
        Set(ByVal value As Byte)
            myEvent_Type = value
            Select Case myEvent_Type
                Case 1
                    ' Checking the radio button from code raises its CheckedChanged handler, which
                    ' switches the panels. Because the button is not focused, that handler does
                    ' not call this setter again.
                    rbnMusic.Checked = True
                    nudDuration.Enabled = False
                    dtpEndHour.Enabled = True
                Case 0
                    rbnBell.Checked = True
                    nudDuration.Enabled = True
                    dtpEndHour.Enabled = False
            End Select

            ' The form height is refitted so the form ends 10 pixels below pnlOK.
            Me.Height = pnlOK.Top + pnlOK.Height + 10
        End Set
    End Property

    WriteOnly Property prInterfaceLanguage() As Byte
        Set(ByVal value As Byte)
            InterfaceLanguage = value

            ' Each Hebrew literal is a lookup key, and the text shown comes from cDictionary for
            ' the chosen language.
            lblEventName.Text = cDictionary.SelectValue("שם האירוע", InterfaceLanguage)
            lblDayOfWeekTitle.Text = cDictionary.SelectValue("היום בשבוע", InterfaceLanguage)
            lbl1.Text = cDictionary.SelectValue("1", InterfaceLanguage)
            lbl2.Text = cDictionary.SelectValue("2", InterfaceLanguage)
            lbl3.Text = cDictionary.SelectValue("3", InterfaceLanguage)
            lbl4.Text = cDictionary.SelectValue("4", InterfaceLanguage)
            lbl5.Text = cDictionary.SelectValue("5", InterfaceLanguage)
            lbl6.Text = cDictionary.SelectValue("6", InterfaceLanguage)
            lbl7.Text = cDictionary.SelectValue("7", InterfaceLanguage)
            chkErevChag.Text = cDictionary.SelectValue("הצלצולים בערב חג זהים לערב שבת", InterfaceLanguage)
            lblStart.Text = cDictionary.SelectValue("התחלה", InterfaceLanguage)
            lblDuration.Text = cDictionary.SelectValue("משך (בשניות)", InterfaceLanguage)
            lblEnd.Text = cDictionary.SelectValue("סיום", InterfaceLanguage)
            lblMusic.Text = cDictionary.SelectValue("קבצי המנגינות", InterfaceLanguage)
            btnSelectAudio.Text = cDictionary.SelectValue("בחר", InterfaceLanguage)
            lblVolume.Text = cDictionary.SelectValue("עוצמה", InterfaceLanguage)
            lblTime.Text = cDictionary.SelectValue("זמן האירוע", InterfaceLanguage)
            btnClear.Text = cDictionary.SelectValue("נקה", InterfaceLanguage)
            btnAllDays.Text = cDictionary.SelectValue("הכל", InterfaceLanguage)
            btnOK.Text = cDictionary.SelectValue("אשר", InterfaceLanguage)

            Me.Text = cDictionary.SelectValue("ערוך אירוע", InterfaceLanguage)

            With cmbOrder.Items
                ' The list is cleared first, so setting the language more than once does not
                ' duplicate the three order options.
                .Clear()
                .Add(cDictionary.SelectValue("סדר אקראי", InterfaceLanguage))
                .Add(cDictionary.SelectValue("סדר לפי א״ב", InterfaceLanguage))
                .Add(cDictionary.SelectValue("סדר לפי תאריך", InterfaceLanguage))
            End With

            rbnBell.Text = cDictionary.SelectValue("צלצול", InterfaceLanguage)
            rbnMusic.Text = cDictionary.SelectValue("מוסיקה", InterfaceLanguage)

            btnSelectMediaDir.Text = cDictionary.SelectValue("בחר תיקייה", InterfaceLanguage)
            lblMediaDir.Text = cDictionary.SelectValue("תיקיית המדיה", InterfaceLanguage)
            chkReplay.Text = cDictionary.SelectValue("חזרה", InterfaceLanguage)

            ' Day checkboxes and their titles are docked from the right for language 1 and from
            ' the left for every other language, which reverses their visual order.
            Dim d As DockStyle
            If InterfaceLanguage = 1 Then
                d = DockStyle.Right
            Else
                d = DockStyle.Left
            End If

            Dim ob As Object
            For Each ob In pnlDays.Controls
                ob.Dock = d
            Next

            For Each ob In pnlDaysTitles.Controls
                ob.Dock = d
            Next

            ' Languages 0, 1 and 2 all turn on RightToLeft and differ only in font. Any other
            ' value leaves RightToLeft and the font unchanged.
            Select Case InterfaceLanguage
                Case 1
                    RightToLeft = System.Windows.Forms.RightToLeft.Yes
                    changeFontName("Arial", 1, Me)
                Case 2
                    RightToLeft = System.Windows.Forms.RightToLeft.Yes
                    changeFontName("Sakkal majalla", 1, Me)
                Case 0
                    RightToLeft = System.Windows.Forms.RightToLeft.Yes
                    changeFontName("Arial", 1, Me)
            End Select

            ' The folder path box is forced back to left-to-right after the form-wide setting, so
            ' paths read normally.
            txtSelMusicDir.RightToLeft = System.Windows.Forms.RightToLeft.No

        End Set
    End Property

    Property prIsJewish() As Boolean
        Get
            Return myIsJewish
        End Get
        Set(ByVal value As Boolean)
            ' Clearing the checkbox from code does not change pSettings, because
            ' chkErevChag_CheckedChanged writes only when the box has focus.
            myIsJewish = value
            If myIsJewish = False Then
                chkErevChag.Checked = False
                chkErevChag.Visible = False
            Else
                chkErevChag.Visible = True
            End If
        End Set
    End Property



    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim chk As New CheckBox
        Dim IsDaysChecked As Boolean = False
        Dim IsFileEmpty As Boolean = False

        Dim Style As MsgBoxStyle
        Style = MsgBoxStyle.OkOnly
        If InterfaceLanguage = 1 Then Style = MsgBoxStyle.MsgBoxRtlReading

        ' A negative duration can come from dtpEndHour_ValueChanged when the end time is set
        ' before the start time. It is rejected here before any other check.
        If nudDuration.Value < 0 Then
            MsgBox(cDictionary.SelectValue("משך המנגינה שלילי!", InterfaceLanguage))
            Exit Sub
        End If

        ' What counts as "no audio" depends on the mode: an empty folder for music, and an empty
        ' file list for bell.
        Select Case prEvent_Type

            Case 1
                IsFileEmpty = (txtSelMusicDir.Text = "")

            Case 0
                IsFileEmpty = (txtAllFileNames_Real.Text = "")

        End Select

        If IsFileEmpty = True Then
            If MsgBox(cDictionary.SelectValue("לא נבחרה מנגינה, האם לאשר למרות זאת?", InterfaceLanguage), _
                MsgBoxStyle.YesNo + Style) = MsgBoxResult.No Then Exit Sub
        End If


        ' The two prompts are independent, so the user may confirm an event with no audio and no
        ' days. Both paths that close the form set IsOkExit first.
        IsDaysChecked = (chkDay1.Checked Or chkDay2.Checked Or chkDay3.Checked Or _
                        chkDay4.Checked Or chkDay5.Checked Or chkDay6.Checked Or _
                        chkDay7.Checked)

        If IsDaysChecked = False Then
            If MsgBox(cDictionary.SelectValue("אף יום לא סומן, האם לאשר למרות זאת?", InterfaceLanguage), _
                      MsgBoxStyle.YesNo + Style) = MsgBoxResult.Yes Then
                IsOkExit = True
                Me.Close()
            Else
                Exit Sub
            End If
        Else
            IsOkExit = True
            Me.Close()
        End If

    End Sub


    Private Sub txtEventTitle_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEventText.KeyUp

    End Sub


    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click

        chkDay1.Checked = False
        chkDay2.Checked = False
        chkDay3.Checked = False
        chkDay4.Checked = False
        chkDay5.Checked = False
        chkDay6.Checked = False
        chkDay7.Checked = False

    End Sub

    Private Sub btnAllDays_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllDays.Click

        chkDay1.Checked = True
        chkDay2.Checked = True
        chkDay3.Checked = True
        chkDay4.Checked = True
        chkDay5.Checked = True
        chkDay6.Checked = True
        chkDay7.Checked = True

    End Sub

    Private Sub nudVolume_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudVolume.ValueChanged

        ' The volume is sent to the player live only while the user is editing the box. Values set
        ' from code do not reach bsp.
        If nudVolume.Focused Then bsp.prVolume = nudVolume.Value

    End Sub

    ''' <summary>
    ''' The current file list and duration are passed to the helper and then written back. Writing
    ''' them back raises txtAllFileNames_Real_TextChanged, which refreshes the view box, and
    ''' nudDuration_ValueChanged, which moves the end time.
    ''' </summary>
    Private Sub btnSelectAudio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAudio.Click
        Dim AllFilenames As String
        AllFilenames = ""
        Dim ff As Single
        ff = 0

        AllFilenames = txtAllFileNames_Real.Text

        ff = nudDuration.Value
        Get_Filenames_String_A_Durations_Sum(AllFilenames, ff)
        nudDuration.Value = CDec(ff)

        txtAllFileNames_Real.Text = AllFilenames

    End Sub


    ''' <summary>
    ''' Closes the clip, restores the play icon on both buttons and re-arms PlayPause, whichever
    ''' button started playback. It also runs when the form closes, so a preview never outlives the
    ''' form.
    ''' </summary>
    Private Sub StopPlay()
        bsp.CloseClip()
        btnPlay.BackgroundImage = My.Resources.נגן
        btnPlayDir.BackgroundImage = My.Resources.נגן
        PlayPause = True
    End Sub

    Private Sub btnCutMusic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Shell(MainPath & "MP3Cutter\mp3cutter.exe")

    End Sub

    Private Sub btnSelectMediaDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectMediaDir.Click

        Dim dir As New FolderBrowserDialog
        With dir
            .ShowNewFolderButton = False
            ' With Unique_Media_Path on, the text box holds a path relative to MainMediaPath, so
            ' the dialog opens at the joined full path.
            If pSettings.Unique_Media_Path = False Then
                .SelectedPath = txtSelMusicDir.Text
            Else
                .SelectedPath = MainMediaPath & txtSelMusicDir.Text
            End If

            If (.ShowDialog = DialogResult.OK) = True Then
                If pSettings.Unique_Media_Path = False Then
                    txtSelMusicDir.Text = .SelectedPath
                Else
                    ' בודקים אם הנתיב מכיל את המדיה פאס
                    Dim NewDire As New System.IO.DirectoryInfo(.SelectedPath)
                    ' A trailing backslash is added before matching so the root folder itself also
                    ' matches. For example, if MainMediaPath is C:\Media\ and the user picks
                    ' C:\Media\Bells\Morning, the stored text becomes Bells\Morning. Picking
                    ' C:\Media itself gives an empty string.
                    If (NewDire.FullName & "\").Contains(MainMediaPath) = True Then
                        txtSelMusicDir.Text = (NewDire.FullName & "\").Replace(MainMediaPath, "").TrimEnd("\"c)
                    Else
                        MsgBox("Select just from main media path !")
                    End If
                End If
            End If

        End With

    End Sub

    Private Sub btnPlayDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlayDir.Click
        ' When Selected_Device_Is_Enable is False, both play buttons do nothing, and PlayPause is
        ' left unchanged.
        If Selected_Device_Is_Enable = False Then Exit Sub

        If PlayPause = True Then

            Try
                Dim DirName As String = ""
                If pSettings.Unique_Media_Path = False Then
                    DirName = txtSelMusicDir.Text
                Else
                    DirName = MainMediaPath & txtSelMusicDir.Text
                End If
                ' If the folder does not exist, nothing plays and PlayPause stays True, so the
                ' button keeps acting as a play button.
                If My.Computer.FileSystem.DirectoryExists(DirName) = True Then

                    ' The folder, loop flag and volume are all set on bsp before Play is called.
                    ' Looping is always on for a folder preview, whatever chkReplay shows.
                    bsp.prAudioFilesIndex = -1
                    bsp.prMusicDir = DirName
                    bsp.prIsLoop = True
                    bsp.prVolume = nudVolume.Value
                    bsp.Play()

                    btnPlayDir.BackgroundImage = My.Resources.Pause

                    PlayPause = False

                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        Else
            StopPlay()
        End If

    End Sub

    Private Sub btnPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlay.Click
        If Selected_Device_Is_Enable = False Then Exit Sub

        If PlayPause = True Then
            Try
                With bsp
                    ' The stored list is joined by the ° character, and each entry is made
                    ' absolute by prefixing MainMediaPath. For example, a.mp3°b.mp3 becomes two
                    ' full paths.
                    Dim Files() As String = Split(txtAllFileNames_Real.Text, "°")
                    For i As Int16 = 0 To Files.Length - 1
                        Files(i) = MainMediaPath & Files(i)
                    Next
                    Dim Volume As Int16 = nudVolume.Value
                    .Play_Playlist(Files, Volume, chkReplay.Checked)
                End With
                btnPlay.BackgroundImage = My.Resources.Pause
                PlayPause = False
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Else
            StopPlay()
        End If

    End Sub

    Private Sub frmEditEvent_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        StopPlay()
    End Sub


    Private Sub frmEditEvent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IsOkExit = False

        ' The box is not focused at load time, so this assignment does not write back to
        ' pSettings.
        chkErevChag.Checked = pSettings.ErevChagAsErevShabt
    End Sub

    Private Sub rbnMusic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnMusic.CheckedChanged
        ' Both radio handlers set both panels from rbnMusic alone, so the panels end up correct
        ' whichever handler runs last.
        pnlDirAudio.Visible = rbnMusic.Checked
        pnlAudio.Visible = Not rbnMusic.Checked

        ' The Focused guard limits this to user clicks. Changes made in code through prEvent_Type
        ' do not call the setter again.
        If rbnMusic.Focused Then
            prEvent_Type = 1
        End If
    End Sub

    Private Sub rbnAlarms_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnBell.CheckedChanged
        pnlDirAudio.Visible = rbnMusic.Checked
        pnlAudio.Visible = Not rbnMusic.Checked

        If rbnBell.Focused Then
            prEvent_Type = 0
        End If
    End Sub


    Private Sub chkErevChag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkErevChag.CheckedChanged
        ' Only a user click changes the shared setting. Changes from Load or prIsJewish do not.
        If chkErevChag.Focused = True Then pSettings.ErevChagAsErevShabt = chkErevChag.Checked
    End Sub


    Private Sub lblVolume_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub txtAllFileNames_Real_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAllFileNames_Real.TextChanged
        ' The view box shows the ° separated list with one file per line.
        txtAllFileNames_View.Text = txtAllFileNames_Real.Text.Replace("°", vbNewLine)
    End Sub


    Private Sub nudDuration_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudDuration.KeyUp

        ' Uses the same formula as nudDuration_ValueChanged. For example, a start of 08:00:00 and
        ' 30 seconds gives an end of 08:00:30.
        dtpEndHour.Value = dtpStartHour.Value.AddSeconds(nudDuration.Value)

    End Sub


    Private Sub nudDuration_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudDuration.ValueChanged
        ' This handler is skipped while the end picker has focus. In that case
        ' dtpEndHour_ValueChanged caused this change, and writing the end time back would start a
        ' loop.
        If dtpEndHour.Focused = False Then
            dtpEndHour.Value = dtpStartHour.Value.AddSeconds(nudDuration.Value)
        End If
    End Sub


    Private Sub dtpStartHour_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpStartHour.ValueChanged
        ' Changing the start keeps the duration and moves the end time.
        dtpEndHour.Value = dtpStartHour.Value.AddSeconds(nudDuration.Value)
    End Sub


    Private Sub dtpEndHour_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpEndHour.KeyUp

    End Sub

    Private Sub dtpEndHour_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtpEndHour.MouseUp

    End Sub


    Private Sub dtpEndHour_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpEndHour.ValueChanged

        ' Only the time of day is used, so the dates on the pickers do not matter. For example, a
        ' start of 08:00:00 and an end of 08:01:15 give 4875 − 4800 = 75 seconds.
        If dtpEndHour.Focused = True Then
            nudDuration.Value = dtpEndHour.Value.TimeOfDay.TotalSeconds - dtpStartHour.Value.TimeOfDay.TotalSeconds
        End If

    End Sub

    Private Sub chkReplay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkReplay.CheckedChanged
        ' Unlike the volume, the loop flag is sent to bsp on every change, including changes made
        ' from code.
        bsp.prIsLoop = chkReplay.Checked
    End Sub
End Class
