''' <summary>
''' Manages a grid of emergency alarm sounds, each row holding an alarm name, a sound file name and
''' a repeat count, and lets the user add, edit, delete, save and play them. Rows live in
''' dtEmergencySounds and are shown through dvEmergencySounds sorted by AlarmName; SelRowIndex, set
''' by grid clicks, indexes that sorted view for editing, deleting and playing. Edits go through the
''' frmEditEmergencySoundEvent dialog, and each confirmed change is written to EmergencySounds.txt
''' under MainPath. Playback starts in PlayAlarm, which switches frmMain into the emergency state.
''' tmrEmergency then replays the file once per clip duration until the loop count is exceeded, and
''' afterwards restores the previous main state.
''' </summary>
Public Class ucEmergency
#Region " Public Const"
    ''' <summary>
    ''' Row position in the sorted view dvEmergencySounds, not in dtEmergencySounds. It is shared by
    ''' the click handlers, edit, delete, play and the timer, and can be -1 after a header click.
    ''' </summary>
    Friend SelRowIndex As Short
    ' Play_State
    Dim PlayPause As Boolean = 1 'Open Play
#End Region

#Region " Private properties"

    Private myEditMode As Boolean = False
    ''' <summary>
    ''' Overwritten from the row's Loop_Count each time a clip starts, so this default matters only
    ''' before the first play.
    ''' </summary>
    Private myLoopCount As Short = 5
    ''' <summary>
    ''' Counts timer ticks since PlayAlarm. It is compared with prLoopCount to decide between
    ''' replaying and stopping.
    ''' </summary>
    Private LoopCounter As Short = 0
    Private InterfaceLanguage As Byte = 1
    Private myState As Byte = 2 '0=Disable 1=busy 3=normal   
#End Region

#Region " Public Property"
    Public Property prState() As Byte
        Get
            Return myState
        End Get
        Set(ByVal value As Byte)
            myState = value
            ' Values 1 and 2 disable the whole control; 0 keeps the control usable but blocks the
            ' Play button. Any other value only stores the number and leaves the UI as it was.
            Select Case myState
                Case 3
                    tsbPlay.Enabled = True
                    Me.Enabled = True
                Case 1, 2
                    Me.Enabled = False
                Case 0
                    Me.Enabled = True
                    tsbPlay.Enabled = False
            End Select
        End Set
    End Property


    Public WriteOnly Property prInterfaceLanguage() As Byte
        Set(ByVal value As Byte)
            InterfaceLanguage = value
            ' Column captions use the value just passed, while the right-to-left layout and font
            ' below follow ModPro.pSettings.InterfaceLanguage.
            setColumnsCaptions()

            Select Case ModPro.pSettings.InterfaceLanguage
                Case 1
                    Me.RightToLeft = Windows.Forms.RightToLeft.Yes
                    changeFontName("Arial", 1, Me)
                    changeFontName("Arial", 1, tsEmergency)
                Case 2
                    Me.RightToLeft = Windows.Forms.RightToLeft.Yes
                    changeFontName("Sakkal majalla", 1, Me)
                    changeFontName("Sakkal majalla", 1, tsEmergency)
                Case 0
                    Me.RightToLeft = Windows.Forms.RightToLeft.No
                    changeFontName("Arial", 1, Me)
                    changeFontName("Arial", 1, tsEmergency)
            End Select

            lblEmergency.Text = cDictionary.SelectValue("הודעות לשעת חירום", InterfaceLanguage)

            tsbAddEvent.Text = cDictionary.SelectValue("הוסף", InterfaceLanguage)
            tsbDeleteEvent.Text = cDictionary.SelectValue("מחק", InterfaceLanguage)
            tsbEditEvent.Text = cDictionary.SelectValue("ערוך", InterfaceLanguage)
            tsbEditEvent.ToolTipText = cDictionary.SelectValue("ערוך אירוע", InterfaceLanguage)
            tsbPlay.Text = cDictionary.SelectValue("נגן", InterfaceLanguage)
            tsbSave.Text = cDictionary.SelectValue("שמור", InterfaceLanguage)
            tsbStop.Text = cDictionary.SelectValue("עצור", InterfaceLanguage)

        End Set
    End Property

    Public Property prLoopCount() As Short
        Get
            Return myLoopCount
        End Get
        Set(ByVal value As Short)
            myLoopCount = value
        End Set
    End Property
#End Region

#Region " UserControl Proc and SUB  "
    Private Sub ucEmergency_BackColorChanged(sender As Object, e As EventArgs) Handles Me.BackColorChanged
        lblEmergency.BackColor = Me.BackColor
        tsEmergency.BackColor = Me.BackColor
    End Sub
    Private Sub ucEmergency_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.RefreshBinding()
    End Sub

    Private Sub tsbAddEvent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAddEvent.Click
        Dim RowIndex As Short = dtEmergencySounds.Rows.Count
        ' RowIndex equals the current row count, so with four rows the new row is named "New_4".
        Dim R1 As DataRow = modEvents.NewDataRowEvent(dtEmergencySounds, RowIndex)
        R1("AlarmName") = "New_" & RowIndex.ToString
        dtEmergencySounds.Rows.Add(R1)
        ' Rows are committed at once so the later Delete on cancel removes the row outright rather
        ' than leaving it marked as deleted.
        dtEmergencySounds.AcceptChanges()
        Me.RefreshBinding()
        ' Finds the new row's position in the sorted view and stores it in SelRowIndex, which the
        ' next line uses to open the editor on that row.
        SignRow(R1.Item("AlarmName"))
        EditEvent_Sub(dvEmergencySounds(SelRowIndex))
        ' If the dialog was cancelled, the placeholder row is removed, so an unconfirmed add
        ' leaves no trace.
        If Not frmEditEmergencySoundEvent.IsOkExit Then
            R1.Delete()
            dtEmergencySounds.AcceptChanges()
        End If
    End Sub
    Private Sub EditEvent_Sub(ByRef Dv As DataRowView)

        Me.BindDataRowToForm(Dv)
        With frmEditEmergencySoundEvent
            ' Reset before ShowDialog so a True left from an earlier edit is not mistaken for this
            ' dialog's OK.
            .IsOkExit = False
            .conInterfaceLanguage = InterfaceLanguage
            .ShowDialog()

            If .IsOkExit Then
                Me.BindDataRow_From_Form(Dv)
                dtEmergencySounds.AcceptChanges()

                ' Each confirmed edit is saved straight to disk, so the Save button is not needed
                ' after editing.
                ModFiles.SaveSimpleDataTable(MainPath & "Emergency Sounds\EmergencySounds.txt", dtEmergencySounds)
            End If
        End With
    End Sub
    Public Sub RefreshBinding()
        ' The sort key also makes dvEmergencySounds.Find search by AlarmName, which SignRow relies
        ' on.
        dvEmergencySounds.Sort = "AlarmName"
        dgEmergency.DataSource = dvEmergencySounds
        dgEmergency.Columns("ID").Visible = False
        Me.setColumnsCaptions()
        dgEmergency.Font = New Font("arial", 11)
    End Sub

    Private Sub SignRow(ByVal AlarmName As String)
        Dim RowIndex As Short = -1

        ' Find returns the row's position in the sorted view, or -1 when no AlarmName matches, in
        ' which case the selection is left unchanged.
        RowIndex = dvEmergencySounds.Find(AlarmName)
        If RowIndex = -1 Then
            Exit Sub
        End If
        dgEmergency.CurrentCell = dgEmergency("AlarmName", RowIndex)
        SelRowIndex = RowIndex
    End Sub
    Private Sub BindDataRowToForm(ByVal Dv As DataRowView)
        With frmEditEmergencySoundEvent

            .txtEventText.Text = Dv("AlarmName").ToString
            .txtFileName.Text = Dv("FileName").ToString
            .nudLoop.Value = Dv("Loop_Count")

        End With
    End Sub
    Private Sub BindDataRow_From_Form(ByRef Dv As DataRowView)
        With frmEditEmergencySoundEvent
            Dv("AlarmName") = .txtEventText.Text
            Dv("FileName") = .txtFileName.Text
            Dv("Loop_Count") = .nudLoop.Value
        End With
    End Sub

    Private Sub tsbEditEvent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbEditEvent.Click
        ' Checks that SelRowIndex is a valid view position before opening the editor, for example
        ' after a header click set it to -1.
        If SelRowIndex >= 0 And dtEmergencySounds.Rows.Count > 0 And SelRowIndex < dvEmergencySounds.Count Then
            EditEvent_Sub(dvEmergencySounds(SelRowIndex))
        End If
    End Sub
    Private Sub DG1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgEmergency.CellClick
        SelRowIndex = e.RowIndex
        DG1_CellClick_Sub(SelRowIndex)

    End Sub

    Friend Sub DG1_CellClick_Sub(ByVal selIndex As Short)
        Select Case prEditMode
            Case False
                ' In view mode a single click plays the row only when prState is 3; a header click
                ' has index -1 and is ignored.
                If myState = 3 And selIndex >= 0 Then
                    PlayAlarm(selIndex)
                End If
            Case True
        End Select
    End Sub
    Friend Sub PlayAlarm(ByVal selIndex As Short)
        'stop other mode
        frmMain.LastFrmMainState = frmMain.conState
        frmMain.conState = State_Emergency
        PlayPause = True ' Play the sound
        ' Resets the repeat count, because the first play happens here and does not go through the
        ' timer.
        LoopCounter = 0
        Play_Emergency_Sound(selIndex)
        ' The timer interval is set inside Play_Emergency_Sound from the clip length before the
        ' timer is enabled here.
        tmrEmergency.Enabled = True
    End Sub
    Private Sub DG1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgEmergency.CellDoubleClick
        SelRowIndex = e.RowIndex
        Select Case prEditMode
            Case False

                ' answer the sound Sub
                If myState = 3 And SelRowIndex >= 0 Then
                    PlayAlarm(SelRowIndex)
                End If

            ' In edit mode a double click opens the editor instead of playing.
            Case True
                If SelRowIndex >= 0 And dtEmergencySounds.Rows.Count > 0 Then
                    EditEvent_Sub(dvEmergencySounds(SelRowIndex))
                End If
        End Select
    End Sub
    Private Sub DG1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgEmergency.CellContentClick
        SelRowIndex = e.RowIndex
    End Sub

    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click
        ModFiles.SaveSimpleDataTable(MainPath & "Emergency Sounds\EmergencySounds.txt", dtEmergencySounds)
    End Sub
    Friend Sub setColumnsCaptions()
        Try
            With Me.dgEmergency
                ' Each caption is built from two dictionary keys joined by a line break, so the
                ' header shows on two lines.
                .Columns("AlarmName").HeaderText = cDictionary.SelectValue(InterfaceLanguage, "סוג", vbCrLf, "האירוע")
                .Columns("FileName").HeaderText = cDictionary.SelectValue(InterfaceLanguage, "שם", vbCrLf, "הקובץ")
                .Columns("Loop_Count").HeaderText = cDictionary.SelectValue(InterfaceLanguage, "מספר", vbCrLf, "החזרות")

            End With
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region " Play Fun"
    Private Sub tsbPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPlay.Click
        Emergency_Sound_Sub(SelRowIndex)
    End Sub
    Friend Sub Emergency_Sound_Sub(ByVal Index As Short)
        PlayAlarm(Index)
    End Sub

    Friend Sub Play_Emergency_Sound(ByVal SelIndex As Short)
        Dim FullFileName As String
        Dim dur As Double
        Dim FadeInFlag As Boolean
        Select Case Selected_Device_Is_Enable
            Case True
                ' Runs only when the selected output device is enabled and the index falls inside
                ' the table's row range.
                If SelIndex >= 0 And dtEmergencySounds.Rows.Count > 0 And SelIndex <= dtEmergencySounds.Rows.Count - 1 Then
                    dgEmergency.CurrentCell = dgEmergency("AlarmName", SelRowIndex)
                    ' Column 1 of the grid is taken as the file name, which is joined under the
                    ' "Emergency Sounds" folder of MainPath.
                    FullFileName = MainPath + "Emergency Sounds" + "\" + dgEmergency(1, SelIndex).Value

                    Me.prLoopCount = dgEmergency("Loop_Count", SelRowIndex).Value

                    If PlayPause = True Then
                        Try


                            If FileExist(FullFileName) Then

                                With bsp
                                    FadeInFlag = False
                                    ' Plays a one-item playlist at the volume stored for the
                                    ' emergency audio source, with no fade-in.
                                    .Play_Playlist(New String() {FullFileName}, CType(dvAudioSourcesEnable(AudioState_EmergencySound)("Volume"), Byte), FadeInFlag)
                                    dur = .getDuration()
                                    ' The timer fires 100 ms after the clip ends; a 3.5-second
                                    ' clip gives 3.5 × 1000 + 100 = 3600 ms.
                                    tmrEmergency.Interval = dur * 1000 + 100

                                End With

                                tsbPlay.Enabled = False
                                tsbStop.Enabled = True
                                ' Clears the play flag so the next call reaches the stop branch
                                ' unless the timer or PlayAlarm sets it back to True first.
                                PlayPause = 0
                            Else
                                MsgBox(cDictionary.SelectValue("הקובץ לא קיים", InterfaceLanguage), , FullFileName)
                            End If

                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try

                    Else
                        ' On the stop branch, the main audio state is set to AudioState_Bell
                        ' before playback is halted.
                        frmMain.conAudioState = AudioState_Bell
                        StopPlay()
                    End If

                End If
        End Select
    End Sub
    Private Sub StopPlay()
        tsbStop_Click_Sub()

        tsbPlay.Image = My.Resources.Z_Play
        ' Resets the flag so the next start request plays again.
        PlayPause = 1 'Play


    End Sub
#End Region

#Region " Property"

    Public WriteOnly Property conAllBackColor As Color
        Set(ByVal value As Color)
            Me.BackColor = value
            Me.dgEmergency.BackgroundColor = value
        End Set
    End Property


    Public Property prEditMode() As Boolean
        Get
            Return Me.myEditMode
        End Get
        Set(ByVal value As Boolean)
            myEditMode = value
            ' All four editing buttons are enabled or disabled together with the mode.
            Select Case myEditMode
                Case False
                    Me.tsbAddEvent.Enabled = False
                    Me.tsbDeleteEvent.Enabled = False
                    Me.tsbSave.Enabled = False
                    Me.tsbEditEvent.Enabled = False

                Case True
                    Me.tsbAddEvent.Enabled = True
                    Me.tsbDeleteEvent.Enabled = True
                    Me.tsbSave.Enabled = True
                    Me.tsbEditEvent.Enabled = True


            End Select
        End Set
    End Property
#End Region

    Private Sub tsbDeleteEvent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbDeleteEvent.Click
        Dim res As Integer
        Dim EventName As String

        ' Guards against -1 or a stale index after rows were removed.
        If SelRowIndex < 0 Or SelRowIndex >= dvEmergencySounds.Count Then
            Exit Sub
        End If

        Try
            EventName = dvEmergencySounds(SelRowIndex).Item("AlarmName")
        Catch ex As Exception
            ' Used only as the caption of the confirmation box when the name cannot be read.
            EventName = "Nothing"
        End Try


        ' Language 1 gets a right-to-left message box; every other language gets the English text.
        If InterfaceLanguage <> 1 Then
            res = MsgBox("The select Event will delete!", MsgBoxStyle.YesNo, EventName)
        Else
            res = MsgBox("האירוע הנבחר ימחק!", MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxRight + MsgBoxStyle.MsgBoxRtlReading, EventName)
        End If

        If res <> vbYes Then

            Exit Sub
        End If


        ' The row is deleted through the view, so SelRowIndex must still point into the sorted
        ' order at this point.
        dvEmergencySounds(SelRowIndex).Delete()

        dtEmergencySounds.AcceptChanges()

        ModFiles.SaveSimpleDataTable(MainPath & "Emergency Sounds\EmergencySounds.txt", dtEmergencySounds)
        Me.RefreshBinding()

    End Sub

    Private Sub tmrEmergency_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrEmergency.Tick
        LoopCounter = LoopCounter + 1
        ' Replays happen while the counter is at or below prLoopCount. With a count of 2, ticks 1
        ' and 2 replay and tick 3 stops, so the clip plays three times in all, including the first
        ' play from PlayAlarm.
        If LoopCounter > Me.prLoopCount Then
            tmrEmergency.Enabled = False

            StopPlay()
            LoopCounter = 0
            frmMain.conState = frmMain.LastFrmMainState
        Else
            ' The flag must be True again, because Play_Emergency_Sound cleared it after the
            ' previous start.
            PlayPause = 1 ' Play the sound
            Play_Emergency_Sound(SelRowIndex)
            Exit Sub
        End If

    End Sub
    Private Sub tsbStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbStop.Click
        tsbStop_Click_Sub()
    End Sub
    Friend Sub tsbStop_Click_Sub()

        ' Closes the clip and disables the timer, so no further replays occur. Unlike StopPlay, it
        ' leaves the Play image and the play flag unchanged.
        bsp.CloseClip()
        tmrEmergency.Enabled = False
        tsbPlay.Enabled = True
        tsbStop.Enabled = False
    End Sub
End Class
