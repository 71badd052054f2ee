Public Class ucEvents
    Private InterfaceLanguage As Byte = 1
    Private myState As Byte = State_RealTime
    Private myClientStatus As String = ""

    ' The grid's one column that no field of the table fills.
    Private Const Col_Days As String = "DaysOfWeek"

#Region " Property"
    Public WriteOnly Property conAllBackColor As Color
        Set(ByVal value As Color)
            Me.BackColor = value
            dgEvents.BackgroundColor = value
            tsEvents.BackColor = value
        End Set
    End Property

    Public WriteOnly Property conInterfaceLanguage() As Byte
        Set(ByVal value As Byte)
            InterfaceLanguage = value
            SetLanguageLayout(Me, tsEvents, InterfaceLanguage)
            tsbAddEvent.Text = cDictionary.SelectValue("הוסף", InterfaceLanguage)
            tsbEditEvent.Text = cDictionary.SelectValue("ערוך", InterfaceLanguage)
            tsbEditEvent.ToolTipText = cDictionary.SelectValue("ערוך אירוע", InterfaceLanguage)
            tsbDeleteEvent.Text = cDictionary.SelectValue("מחק", InterfaceLanguage)
            tsbEqual.Text = cDictionary.SelectValue("השווה אירועים", InterfaceLanguage)
            tsbSave.Text = cDictionary.SelectValue("שמור", InterfaceLanguage)
            setColumnsCaptions()
        End Set
    End Property

    ''' <summary>
    ''' The editing tools work in edit state (0) only.
    ''' </summary>
    Public Property conState() As Byte
        Get
            Return myState
        End Get
        Set(ByVal value As Byte)
            myState = value
            SetToolsEnabled()
        End Set
    End Property

    ''' <summary>
    ''' "Status_Off" shows the title in red, as ucMain shows its status label.
    ''' </summary>
    Public Property conClientStatus() As String
        Get
            Return myClientStatus
        End Get
        Set(ByVal value As String)
            myClientStatus = value
            UpdateTitle()
        End Set
    End Property

    ''' <summary>
    ''' Loads the .Events file into dtEvents/DvEvents. Unsaved changes of the table shown are
    ''' offered for saving first. No_File_Found gives an empty table.
    ''' </summary>
    Public Property prFileName() As String
        Get
            Return myFilename
        End Get
        Set(ByVal value As String)
            EventTableAlramAboutChange(myFileChanged, myFilename, dtEvents)
            myFilename = value
            If value = No_File_Found Then
                dtEvents = modEvents.CreateNewTable(No_File_Found)
            Else
                dtEvents = Open_Events_Table(value)
            End If
            myFileChanged = False
            RefreshBinding()
            SetToolsEnabled()
            UpdateTitle()
        End Set
    End Property

    Public Property prFileChanged() As Boolean
        Get
            Return myFileChanged
        End Get
        Set(ByVal value As Boolean)
            myFileChanged = value
            UpdateTitle()
        End Set
    End Property
#End Region

    ''' <summary>
    ''' The title is the table's name, with "*" while it has unsaved changes.
    ''' </summary>
    Public Sub UpdateTitle()
        lblTitle.Text = myFilename.Replace(MainPath & PathEventsTables, "").Replace(".Events", "")
        If myFileChanged Then lblTitle.Text &= " *"
        If myClientStatus = "Status_Off" Then lblTitle.ForeColor = Color.Red Else lblTitle.ForeColor = sel_Fore_Color
    End Sub

    Private Sub SetToolsEnabled()
        tsEvents.Enabled = myState = State_Edit And myFilename <> No_File_Found And myFilename <> ""
    End Sub

    ''' <summary>
    ''' The grid has its own columns, EventText first. Its rows keep DvEvents' order (by start
    ''' time), which GetFirstEnableEvent's index refers to, so no column sorts.
    ''' </summary>
    Private Sub RefreshBinding()
        DvEvents = dtEvents.DefaultView
        DvEvents.Sort = Ev_Start
        dgEvents.DataSource = DvEvents
    End Sub

    Private Sub setColumnsCaptions()
        With dgEvents
            .Columns(Ev_EventText).HeaderText = cDictionary.SelectValue("שם האירוע", InterfaceLanguage)
            .Columns(Ev_StartView).HeaderText = cDictionary.SelectValue("התחלה", InterfaceLanguage)
            .Columns(Ev_Duration_Time).HeaderText = cDictionary.SelectValue("משך (בשניות)", InterfaceLanguage)
            .Columns(Col_Days).HeaderText = cDictionary.SelectValue("היום בשבוע", InterfaceLanguage)
            .Columns(Ev_AudioInfo).HeaderText = cDictionary.SelectValue("קובץ האודיו", InterfaceLanguage)
        End With
    End Sub

    Private Sub dgEvents_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgEvents.CellFormatting
        ' The days column has no field of its own: days 1, 2 and 5 show as "125".
        If e.RowIndex >= 0 AndAlso dgEvents.Columns(e.ColumnIndex).Name = Col_Days Then
            e.Value = GetDaysOfWeekString(CType(dgEvents.Rows(e.RowIndex).DataBoundItem, DataRowView))
        End If
    End Sub

    Private Sub dgEvents_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgEvents.CellValueChanged
        ' Only the user's edits count; playback writes the rows in the other states.
        If myState = State_Edit And e.RowIndex >= 0 Then prFileChanged = True
    End Sub

    ''' <summary>
    ''' Writes Dt to FileName with the table's current properties (from DtEventsTables) in its name
    ''' line.
    ''' </summary>
    Public Sub Save_Events_Table(ByVal FileName As String, ByVal Dt As DataTable)
        For Each Row As DataRow In DtEventsTables.Rows
            If FileName = EventsTableFileName(Row(Et_name).ToString) Then Dt.TableName = ConvertRowToTableName(Row)
        Next
        ModFiles.SaveSimpleDataTable(FileName, Dt)
        Dt.AcceptChanges()
        prFileChanged = False
    End Sub

    Private Function CurrentRowIndex() As Integer
        If dgEvents.CurrentRow Is Nothing Then Return -1
        Return dgEvents.CurrentRow.Index
    End Function

    Private Sub tsbAddEvent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAddEvent.Click
        Dim R As DataRow = modEvents.NewDataRowEvent(dtEvents, pSettings.Is_Jewish, Default_Period)
        ' A placeholder name until the dialog renames it, as CreateNewEventsFile names its row.
        R(Ev_EventText) = "New_" & dtEvents.Rows.Count.ToString
        dtEvents.Rows.Add(R)
        For i As Integer = 0 To DvEvents.Count - 1
            If DvEvents(i).Row Is R Then
                dgEvents.CurrentCell = dgEvents(Ev_EventText, i)
                ' Cancelling the dialog removes the row it was opened for.
                If Not EditEvent_Sub(DvEvents(i)) Then R.Delete()
                Exit For
            End If
        Next
    End Sub

    Private Sub tsbEditEvent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEditEvent.Click
        If CurrentRowIndex() >= 0 Then EditEvent_Sub(DvEvents(CurrentRowIndex))
    End Sub

    Private Sub dgEvents_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgEvents.CellDoubleClick
        If myState = State_Edit And tsEvents.Enabled And e.RowIndex >= 0 Then EditEvent_Sub(DvEvents(e.RowIndex))
    End Sub

    ''' <summary>
    ''' Opens frmEditEvent on the row; returns True when it ends with OK and the row was written.
    ''' </summary>
    Private Function EditEvent_Sub(ByVal Dv As DataRowView) As Boolean
        dgEvents.EndEdit()
        With frmEditEvent
            .prInterfaceLanguage = InterfaceLanguage
            BindDataRowToForm(Dv)
            ' The dialog is a shared default instance, so an earlier OK must not count again.
            .IsOkExit = False
            .ShowDialog()
            If .IsOkExit Then
                BindDataRow_From_Form(Dv)
                prFileChanged = True
            End If
            Return .IsOkExit
        End With
    End Function

    Private Sub BindDataRowToForm(ByVal Dv As DataRowView)
        With frmEditEvent
            .txtEventText.Text = Dv(Ev_EventText).ToString
            .chkDay1.Checked = CBool(Dv("1"))
            .chkDay2.Checked = CBool(Dv("2"))
            .chkDay3.Checked = CBool(Dv("3"))
            .chkDay4.Checked = CBool(Dv("4"))
            .chkDay5.Checked = CBool(Dv("5"))
            .chkDay6.Checked = CBool(Dv("6"))
            .chkDay7.Checked = CBool(Dv("7"))
            .dtpStartHour.Value = New Date(2000, 1, 1).Add(CType(Dv(Ev_Start), TimeSpan))
            .nudDuration.Value = Val(Dv(Ev_Duration_Time).ToString)
            .txtAllFileNames_Real.Text = Dv(Ev_AlarmFileName).ToString
            .txtSelMusicDir.Text = Dv(Ev_MusicDirName).ToString
            .nudVolume.Value = CInt(Dv(Ev_Alarm_Volume))
            .cmbOrder.SelectedIndex = CInt(Dv(Ev_Music_Order))
            .chkReplay.Checked = CBool(Dv(Ev_IsLoop))
            .prEvent_Type = CByte(Dv(Ev_Event_Type))
        End With
    End Sub

    Private Sub BindDataRow_From_Form(ByVal Dv As DataRowView)
        With frmEditEvent
            Dv(Ev_EventText) = .txtEventText.Text
            Dv("1") = .chkDay1.Checked
            Dv("2") = .chkDay2.Checked
            Dv("3") = .chkDay3.Checked
            Dv("4") = .chkDay4.Checked
            Dv("5") = .chkDay5.Checked
            Dv("6") = .chkDay6.Checked
            Dv("7") = .chkDay7.Checked
            Dv(Ev_Start) = .dtpStartHour.Value.TimeOfDay
            ' As Open_Events_Table shows it.
            Dv(Ev_StartView) = FormatDateTime(New Date(2000, 1, 1).Add(.dtpStartHour.Value.TimeOfDay), DateFormat.LongTime)
            Dv(Ev_Duration_Time) = .nudDuration.Value.ToString
            Dv(Ev_AlarmFileName) = .txtAllFileNames_Real.Text
            Dv(Ev_MusicDirName) = .txtSelMusicDir.Text
            Dv(Ev_Alarm_Volume) = .nudVolume.Value
            Dv(Ev_Music_Order) = .cmbOrder.SelectedIndex
            Dv(Ev_IsLoop) = .chkReplay.Checked
            Dv(Ev_Event_Type) = .prEvent_Type
            ' GetAudioInfo shows the folder of a music event and the files of any other.
            If .prEvent_Type = Event_Type_Music Then Dv(Ev_IsMusicType) = Music_Sign Else Dv(Ev_IsMusicType) = ""
            Dv(Ev_AudioInfo) = GetAudioInfo(Dv.Row)
        End With
    End Sub

    Private Sub tsbDeleteEvent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbDeleteEvent.Click
        Dim RowIndex As Integer = CurrentRowIndex()
        If RowIndex < 0 Then Exit Sub
        Dim res As MsgBoxResult
        If InterfaceLanguage <> 1 Then
            res = MsgBox("The select Event will delete!", MsgBoxStyle.YesNo, DvEvents(RowIndex)(Ev_EventText))
        Else
            res = MsgBox("האירוע הנבחר ימחק!", MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxRight + MsgBoxStyle.MsgBoxRtlReading, DvEvents(RowIndex)(Ev_EventText))
        End If
        If res <> MsgBoxResult.Yes Then Exit Sub
        ' The row stays in the table as deleted until the save, which writes only the others.
        DvEvents(RowIndex).Delete()
        prFileChanged = True
    End Sub

    ''' <summary>
    ''' Gives the selected events the duration, volume and/or files ticked in frmEqual, which opens
    ''' with the current event's values.
    ''' </summary>
    Private Sub tsbEqual_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbEqual.Click
        Dim RowIndex As Integer = CurrentRowIndex()
        If RowIndex < 0 Then Exit Sub
        With frmEqual
            .prInterfaceLanguage = InterfaceLanguage
            .nudDuration.Value = Val(DvEvents(RowIndex)(Ev_Duration_Time).ToString)
            .nudVolume.Value = CInt(DvEvents(RowIndex)(Ev_Alarm_Volume))
            .lblFilename.Text = DvEvents(RowIndex)(Ev_AlarmFileName).ToString
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
            ' A new duration, volume or file does not move a row, so the grid rows stay those of DvEvents.
            For Each GridRow As DataGridViewRow In dgEvents.SelectedRows
                Dim Dv As DataRowView = DvEvents(GridRow.Index)
                If .chkDuration.Checked Then Dv(Ev_Duration_Time) = .nudDuration.Value.ToString
                If .chkVolume.Checked Then Dv(Ev_Alarm_Volume) = .nudVolume.Value
                If .chkFileName.Checked Then
                    Dv(Ev_AlarmFileName) = .lblFilename.Text
                    Dv(Ev_AudioInfo) = GetAudioInfo(Dv.Row)
                End If
            Next
        End With
        prFileChanged = True
    End Sub

    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click
        Save_Events_Table(myFilename, dtEvents)
    End Sub
End Class
