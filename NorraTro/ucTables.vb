Public Class ucTables
    ''' <summary>
    ''' Raised when the user chooses a table; SelFileName is the table's .Events path.
    ''' </summary>
    Public Event Table_Changed(ByVal SelFileName As String)

    Private InterfaceLanguage As Byte = 1
    Private myIsJewish As Boolean = True
    Private mySelRowIndex As Short = -1

    ' Item n of cmbCalendarType stands for CalendarTypes(n).
    Private ReadOnly CalendarTypes() As String = {"Hebrew", "Civil"}
    Private ReadOnly ShownColumns() As String = {Et_name, Et_Enable, Et_Priority, Et_Period_String}

#Region " Property"
    Public WriteOnly Property conAllBackColor As Color
        Set(ByVal value As Color)
            Me.BackColor = value
            dgTables.BackgroundColor = value
            tsTables.BackColor = value
        End Set
    End Property

    Public WriteOnly Property conInterfaceLanguage() As Byte
        Set(ByVal value As Byte)
            InterfaceLanguage = value
            SetLanguageLayout(Me, tsTables, InterfaceLanguage)
            tsbNew.Text = cDictionary.SelectValue("חדש", InterfaceLanguage)
            tsbImport.Text = cDictionary.SelectValue("טען", InterfaceLanguage)
            tsbSave.Text = cDictionary.SelectValue("שמור", InterfaceLanguage)
            lblCalendarType.Text = cDictionary.SelectValue("לוח שנה", InterfaceLanguage)
            lblStart.Text = cDictionary.SelectValue("התחלה", InterfaceLanguage)
            lblEnd.Text = cDictionary.SelectValue("סיום", InterfaceLanguage)
            lblPriority.Text = cDictionary.SelectValue("עדיפות", InterfaceLanguage)
            chkEnable.Text = cDictionary.SelectValue("פעילה", InterfaceLanguage)
            With cmbCalendarType.Items
                .Clear()
                .Add(cDictionary.SelectValue("עברי", InterfaceLanguage))
                .Add(cDictionary.SelectValue("לועזי", InterfaceLanguage))
            End With
            setColumnsCaptions()
            ShowRowProperties()
            UpdateTitle()
        End Set
    End Property

    ''' <summary>
    ''' A new table counts its period in the Hebrew calendar when True, in the civil one otherwise.
    ''' </summary>
    Public Property conIsJewish() As Boolean
        Get
            Return myIsJewish
        End Get
        Set(ByVal value As Boolean)
            myIsJewish = value
        End Set
    End Property

    ''' <summary>
    ''' Index in DvEventsTables, -1 for none. Setting it selects the row without raising
    ''' Table_Changed; the caller loads the table itself.
    ''' </summary>
    Public Property conSelRowIndex() As Short
        Get
            Return mySelRowIndex
        End Get
        Set(ByVal value As Short)
            mySelRowIndex = value
            ' RefreshDtEventsTables builds a new view each time, so the grid follows it here.
            If Not dgTables.DataSource Is DvEventsTables Then RefreshBinding()
            If mySelRowIndex >= 0 And mySelRowIndex < dgTables.Rows.Count Then
                dgTables.CurrentCell = dgTables(Et_name, mySelRowIndex)
            Else
                dgTables.CurrentCell = Nothing
                dgTables.ClearSelection()
            End If
            ShowRowProperties()
            UpdateTitle()
        End Set
    End Property
#End Region

    Public Sub UpdateTitle()
        lblTitle.Text = cDictionary.SelectValue("טבלאות", InterfaceLanguage)
        If IsRowSelected() Then lblTitle.Text &= " - " & DvEventsTables(mySelRowIndex)(Et_name).ToString
    End Sub

    Private Function IsRowSelected() As Boolean
        Return DvEventsTables IsNot Nothing AndAlso mySelRowIndex >= 0 AndAlso mySelRowIndex < DvEventsTables.Count
    End Function

    Private Sub RefreshBinding()
        dgTables.DataSource = DvEventsTables
        ' The grid keeps the order of DvEventsTables, whose indexes ucMain uses, so no column sorts.
        For Each Col As DataGridViewColumn In dgTables.Columns
            Col.Visible = Array.IndexOf(ShownColumns, Col.Name) >= 0
            Col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        setColumnsCaptions()
    End Sub

    Private Sub setColumnsCaptions()
        ' Columns exist only after RefreshBinding binds the view.
        Try
            With dgTables
                .Columns(Et_name).HeaderText = cDictionary.SelectValue("שם הטבלה", InterfaceLanguage)
                .Columns(Et_Enable).HeaderText = cDictionary.SelectValue("פעילה", InterfaceLanguage)
                .Columns(Et_Priority).HeaderText = cDictionary.SelectValue("עדיפות", InterfaceLanguage)
                .Columns(Et_Period_String).HeaderText = cDictionary.SelectValue("תקופה", InterfaceLanguage)
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The year only orders the Hebrew tables (Adar in a leap year), so today's year at the
    ''' program's default place serves.
    ''' </summary>
    Private Function CurrentHyear() As Short
        Return DateToHebrew_Date(Now, PlaceDataByNumber(0).nTimeZone).Year
    End Function

    Private Sub SelectTable(ByVal RowIndex As Short)
        conSelRowIndex = RowIndex
        RaiseEvent Table_Changed(EventsTableFileName(DvEventsTables(RowIndex)(Et_name).ToString))
    End Sub

    ''' <summary>
    ''' Reads the tables folder again and chooses the table named SelName.
    ''' </summary>
    Private Sub RefreshTables(ByVal SelName As String)
        ' Unsaved events of the open table are offered for saving first: the refresh reopens every
        ' file, which clears the events editor's changed flag.
        EventTableAlramAboutChange(myFileChanged, myFilename, dtEvents)
        myFileChanged = False
        RefreshDtEventsTables(CurrentHyear())
        RefreshBinding()
        For i As Short = 0 To DvEventsTables.Count - 1
            If DvEventsTables(i)(Et_name).ToString = SelName Then SelectTable(i)
        Next
    End Sub

    Private Sub dgTables_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgTables.CellClick
        ' As ucMain: the table already shown is not loaded again.
        If e.RowIndex >= 0 And e.RowIndex <> mySelRowIndex Then SelectTable(e.RowIndex)
    End Sub

    Private Sub tsbNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNew.Click
        Dim TableName As String
        If InterfaceLanguage = 1 Then
            TableName = InputBox("הקלד שם חדש")
        Else
            TableName = InputBox("Type a new name")
        End If
        If TableName.Trim = "" Then Return
        NewTable(TableName.Trim)
    End Sub

    ''' <summary>
    ''' Writes a new .Events file with one default event and the default whole-year period, and
    ''' chooses it.
    ''' </summary>
    Friend Sub NewTable(ByVal TableName As String)
        Dim FileName As String = EventsTableFileName(TableName)
        If FileExist(FileName) Then
            If InterfaceLanguage = 1 Then
                MsgBox("הטבלה כבר קיימת!", MsgBoxStyle.MsgBoxRight + MsgBoxStyle.MsgBoxRtlReading, TableName)
            Else
                MsgBox("The table already exists!", , TableName)
            End If
            Return
        End If
        If Dll_Licence_Stage = Dll_Licence_Stage_Free Then AlarmAboutFreeVersion()

        Dim Row As DataRow = modEventsTables.NewDataRowEvent(TableName, If(myIsJewish, "Hebrew", "Civil"))
        EventTableAlramAboutChange(myFileChanged, myFilename, dtEvents)
        myFileChanged = False
        CreateNewEventsFile()
        dtEvents.TableName = ConvertRowToTableName(Row)
        ModFiles.SaveSimpleDataTable(FileName, dtEvents)
        RefreshTables(TableName)
    End Sub

    Private Sub tsbImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbImport.Click
        ' SelectEventsFile copies the file into the tables folder and gives its name only.
        Dim FileName As String = SelectEventsFile()
        If FileName = "" Then Return
        RefreshTables(IO.Path.GetFileNameWithoutExtension(FileName))
    End Sub

    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click
        If IsRowSelected() Then SaveTableProperties(DvEventsTables(mySelRowIndex).Row)
    End Sub

    ''' <summary>
    ''' Writes the period, priority and enable shown below the grid into the row and into the name
    ''' line of the table's file.
    ''' </summary>
    Friend Sub SaveTableProperties(ByVal Row As DataRow)
        Row(Et_CalendarType) = CalendarTypes(cmbCalendarType.SelectedIndex)
        Row(Et_DayStart) = cmbDayStart.Text
        Row(Et_MonthNameStart) = cmbMonthStart.Text
        Row(Et_DayEnd) = cmbDayEnd.Text
        Row(Et_MonthNameEnd) = cmbMonthEnd.Text
        Row(Et_Priority) = nudPriority.Value
        Row(Et_Enable) = chkEnable.Checked
        Row(Et_Period_String) = GetPeriodString(Row)

        Dim FileName As String = EventsTableFileName(Row(Et_name).ToString)
        ' Open_Events_Table clears the events editor's changed flag; its edits are still unsaved.
        Dim EventsChanged As Boolean = myFileChanged
        Dim Dt As DataTable = Open_Events_Table(FileName)
        myFileChanged = EventsChanged
        Dt.TableName = ConvertRowToTableName(Row)
        ModFiles.SaveSimpleDataTable(FileName, Dt)

        ' A new start moves the row in the sorted view.
        Calc_Day_a_Month_Start_Calc(CurrentHyear())
        For i As Short = 0 To DvEventsTables.Count - 1
            If DvEventsTables(i).Row Is Row Then conSelRowIndex = i
        Next
    End Sub

    Private Sub ShowRowProperties()
        If Not IsRowSelected() Then Exit Sub
        Dim Row As DataRow = DvEventsTables(mySelRowIndex).Row
        ShowPeriod(Row)
        nudPriority.Value = CInt(Row(Et_Priority))
        chkEnable.Checked = CBool(Row(Et_Enable))
    End Sub

    Private Sub ShowPeriod(ByVal Row As DataRow)
        Dim CalendarType As String = Row(Et_CalendarType).ToString
        cmbCalendarType.SelectedIndex = Array.IndexOf(CalendarTypes, CalendarType)
        FillPeriodLists(CalendarType)
        cmbDayStart.Text = Row(Et_DayStart).ToString
        cmbMonthStart.Text = Row(Et_MonthNameStart).ToString
        cmbDayEnd.Text = Row(Et_DayEnd).ToString
        cmbMonthEnd.Text = Row(Et_MonthNameEnd).ToString
    End Sub

    ''' <summary>
    ''' Day and month names as Suitable_Table_Index reads them: Hebrew letters and the months of a
    ''' leap year with "אדר" before its two halves, or civil numbers and "Jan" to "Dec".
    ''' </summary>
    Private Sub FillPeriodLists(ByVal CalendarType As String)
        Dim Days As New List(Of String)
        Dim Months As New List(Of String)
        Select Case CalendarType
            Case "Hebrew"
                For d As Short = 1 To 30
                    Days.Add(Gim(d, False))
                Next
                For m As Short = 1 To 13
                    Months.Add(HebMonthName(5784, m))
                Next
                Months.Insert(5, "אדר")
            Case "Civil"
                For d As Short = 1 To 31
                    Days.Add(d.ToString)
                Next
                For m As Short = 1 To 12
                    Months.Add(LmonthNameEng(m))
                Next
        End Select
        For Each cmb As ComboBox In New ComboBox() {cmbDayStart, cmbDayEnd}
            cmb.Items.Clear()
            cmb.Items.AddRange(Days.ToArray)
        Next
        For Each cmb As ComboBox In New ComboBox() {cmbMonthStart, cmbMonthEnd}
            cmb.Items.Clear()
            cmb.Items.AddRange(Months.ToArray)
        Next
    End Sub

    Private Sub cmbCalendarType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCalendarType.SelectedIndexChanged
        ' The user's choice, by mouse or keyboard, resets the period to the whole year of that
        ' calendar. When ShowPeriod writes the box, it then shows the row's own period.
        If cmbCalendarType.SelectedIndex >= 0 Then
            ShowPeriod(modEventsTables.NewDataRowEvent("", CalendarTypes(cmbCalendarType.SelectedIndex)))
        End If
    End Sub
End Class
