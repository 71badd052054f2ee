''' <summary>
''' Edits holiday tables stored as .hol files in the Holidays folder under MainPath. The shared
''' table dtHolidaysNew is shown through the sorted view dvHolidaysNew in a grid, and the selected
''' holiday's date range is shown on a month calendar. Row selection flows through conIndex, which
''' stores the shared HolidaysIndex and then paints the calendar. Edits go through EditHoliday_Sub,
''' which copies a row into frmEditHolidayRecord, shows it modally and copies the values back on OK.
''' The file name and unsaved flag live in pSettings.HolidaysFilename and HolidaysFileChanged, and
''' RefreshBinding must run whenever the shared table is replaced so the grid follows the new view.
''' </summary>
Public Class frmHolidays
    ''' <summary>
    ''' Language code set through conInterfaceLanguage; the form branches on 0, 1 and 2, and the
    ''' code is also passed to dictionary lookups and to the edit form.
    ''' </summary>
    Private InterfaceLanguage As Byte
    ''' <summary>
    ''' Wraps the shared HolidaysFileChanged flag so every write also refreshes the status line;
    ''' reads return the shared flag unchanged.
    ''' </summary>
    Public Property conFileChanged() As Boolean
        Get
            Return HolidaysFileChanged
        End Get
        Set(ByVal value As Boolean)
            HolidaysFileChanged = value
            SetStateLine()
        End Set
    End Property
    Public Sub SetStateLine()
        ' The status line shows the current file name and the unsaved flag as True or False, for
        ' example "a.hol / True".
        lblStateLine.Text = pSettings.HolidaysFilename & " / " & HolidaysFileChanged.ToString
    End Sub

    ''' <summary>
    ''' Wraps pSettings.HolidaysFilename; the setter keeps the combo text, the main form's holiday
    ''' button tooltip and the main form title in step with the name.
    ''' </summary>
    Public Property conFileName() As String
        Get
            Return pSettings.HolidaysFilename
        End Get
        Set(ByVal value As String)
            pSettings.HolidaysFilename = value
            SetStateLine()
            ' Both casings of the extension are stripped so the combo shows the same bare name
            ' that RefreshTableList lists, e.g. "Yearly.hol" becomes "Yearly".
            value = value.Replace(".Hol", "")
            value = value.Replace(".hol", "")
            cmbTables.Text = value
            frmMain.tsbHolidays.ToolTipText = value

            frmMain.SetMeText(InterfaceLanguage)
        End Set
    End Property
    ''' <summary>
    ''' The setter stores the index in the shared HolidaysIndex first and then selects that
    ''' holiday's days on the calendar.
    ''' </summary>
    Private Property conIndex() As Integer
        Get
            Return HolidaysIndex
        End Get
        Set(ByVal value As Integer)
            HolidaysIndex = value

            ' Any failure here, such as index -1, an index past the last row or a row with invalid
            ' date parts, is swallowed: the index stays stored but the calendar keeps its previous
            ' selection.
            Try
                ' The index is a position in the sorted view, not in the table, so it matches the
                ' grid's row order.
                Dim dv As DataRowView = dvHolidaysNew.Item(HolidaysIndex)

                Dim date1 As New DateTime(CInt(dv("Year")), CInt(dv("Month")), CInt(dv("Day")))
                mc1.SelectionStart = date1
                Dim Dur As Int16 = CShort(dv("DaysDuration"))
                ' DaysDuration counts days inclusively: a 3-day holiday starting on the 10th
                ' selects the 10th through the 12th.
                mc1.SelectionEnd = date1.AddDays(Dur - 1)


                dv = Nothing
            Catch ex As Exception

            End Try

        End Set
    End Property

    ''' <summary>
    ''' Single click, double click and content click all route the clicked row through conIndex so
    ''' the grid and the calendar stay in step.
    ''' </summary>
    Private Sub DG1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellClick
        conIndex = e.RowIndex
    End Sub

    Private Sub DG1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        conIndex = e.RowIndex

        Dim EditMode As Boolean = True
        ' Double-click editing works only while the advanced tools are shown; a header
        ' double-click gives row -1 and stops here.
        If chkAdvance.Checked AndAlso HolidaysIndex >= 0 Then EditHoliday_Sub(dvHolidaysNew.Item(HolidaysIndex), EditMode)
    End Sub

    Private Sub DG1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellContentClick
        conIndex = e.RowIndex
    End Sub

    ''' <summary>
    ''' Applies the language to captions, tooltips and layout, translating Hebrew keys through
    ''' cDictionary.SelectValue; RefreshBinding also reads InterfaceLanguage for the grid headers.
    ''' </summary>
    Public WriteOnly Property conInterfaceLanguage() As Byte
        Set(ByVal value As Byte)
            InterfaceLanguage = value
            Me.Text = "  " & cDictionary.SelectValue("רשימת החופשות", InterfaceLanguage)

            tsbAdd.Text = cDictionary.SelectValue("הוסף", InterfaceLanguage)
            tsbDelete.Text = cDictionary.SelectValue("מחק", InterfaceLanguage)
            tsbDeleteAll.Text = cDictionary.SelectValue("מחק הכל", InterfaceLanguage)
            tsbEdit.Text = cDictionary.SelectValue("ערוך", InterfaceLanguage)
            tsbImports.Text = cDictionary.SelectValue("טען", InterfaceLanguage)
            tsbSave.Text = cDictionary.SelectValue("שמור", InterfaceLanguage)
            tsbSaveAs.Text = cDictionary.SelectValue("שמור כ", InterfaceLanguage)
            tsbToday.Text = cDictionary.SelectValue("היום", InterfaceLanguage)
            tsbNew.Text = cDictionary.SelectValue("חדש", InterfaceLanguage)

            btnOK.Text = cDictionary.SelectValue("אשר", InterfaceLanguage)
            chkAdvance.Text = cDictionary.SelectValue("מתקדם", InterfaceLanguage)
            lblSelect.Text = cDictionary.SelectValue("בחר", InterfaceLanguage)
            lblUpdatedAt.Text = cDictionary.SelectValue("מעודכן לתאריך", InterfaceLanguage)

            lblCurrent.Text = cDictionary.SelectValue("תאריך נוכחי", InterfaceLanguage)
            lblMessage.Text = cDictionary.SelectValue("כדי לשנות את ימי החופשות לחץ על כפתור ״מתקדם״ ואח״כ על כפתור  ״ערוך״", InterfaceLanguage)
            btnDownloadUpdateHolidays.Text = cDictionary.SelectValue("עדכן את החופשות", InterfaceLanguage)
            tsbDeleteFile.Text = cDictionary.SelectValue("מחק קובץ", InterfaceLanguage)

            tsbAdd.ToolTipText = cDictionary.SelectValue("הוסף חופשה", InterfaceLanguage)
            tsbDelete.ToolTipText = cDictionary.SelectValue("מחק חופשה", InterfaceLanguage)
            tsbDeleteAll.ToolTipText = cDictionary.SelectValue("מחק את כל החופשות", InterfaceLanguage)
            tsbEdit.ToolTipText = cDictionary.SelectValue("ערוך את תאריך החופשה", InterfaceLanguage)
            tsbImports.ToolTipText = cDictionary.SelectValue("טען קובץ חופשות", InterfaceLanguage)
            tsbSave.ToolTipText = cDictionary.SelectValue("שמור קובץ נוכחי", InterfaceLanguage)
            tsbSaveAs.ToolTipText = cDictionary.SelectValue("שמור קובץ נוכחי בשם אחר", InterfaceLanguage)
            tsbToday.ToolTipText = cDictionary.SelectValue("עבור לתאריך של היום", InterfaceLanguage)

            ToolTip1.SetToolTip(btnOK, cDictionary.SelectValue("שמור וסגור", InterfaceLanguage))
            ToolTip1.SetToolTip(chkAdvance, cDictionary.SelectValue("הצג כלי עריכה", InterfaceLanguage))
            ToolTip1.SetToolTip(btnToday, cDictionary.SelectValue("הצג תאריך נוכחי", InterfaceLanguage))

            ' All three known languages use right-to-left layout, and only language 2 gets a
            ' different font; any other value leaves layout and font unchanged.
            Select Case InterfaceLanguage
                Case 1
                    Me.RightToLeft = Windows.Forms.RightToLeft.Yes
                    changeFontName("Arial", 1, Me)

                Case 2
                    Me.RightToLeft = Windows.Forms.RightToLeft.Yes
                    changeFontName("Sakkal majalla", 1, Me)
                Case 0
                    Me.RightToLeft = Windows.Forms.RightToLeft.Yes
                    changeFontName("Arial", 1, Me)
            End Select

            ' The edit dialog gets the same language so its captions match this form.
            frmEditHolidayRecord.conInterfaceLanguage = InterfaceLanguage
        End Set
    End Property

    Private Sub frmHolidaysNew_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' On close, the unsaved flag is handed to Holidays_AlramAboutChange, the same call made
        ' before importing or creating a table.
        Holidays_AlramAboutChange(conFileChanged)
    End Sub

    ''' <summary>
    ''' Order matters: RefreshBinding assigns dvHolidaysNew and builds the grid columns before
    ''' conFileName and conIndex use them.
    ''' </summary>
    Private Sub frmHolidaysNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshBinding()
        conFileName = pSettings.HolidaysFilename
        dg1.Font = New Font("Arial", 12)
        mc1.Font = New Font("Arial", 12)

        conIndex = 0
        ' RefreshTableList ends by setting the combo text from pSettings.HolidaysFilename, which
        ' was set just above.
        RefreshTableList()

        btnDownloadUpdateHolidays.Enabled = True

    End Sub


    ''' <summary>
    ''' Fills the combo with the files of the Holidays folder, each shown without its extension.
    ''' </summary>
    Private Sub RefreshTableList()

        Dim files() As System.IO.FileInfo = getTableList(MainPath & "Holidays\")

        cmbTables.Items.Clear()

        For r As Int16 = 0 To files.Length - 1
            ' Files whose names contain either of these two strings are left out, as are
            ' zero-length files.
            If (files(r).Name.Contains("תשעג") = False) And (files(r).Name.Contains("5773") = False) Then

                If (files(r).Length > 0) Then _
                cmbTables.Items.Add(files(r).Name.Replace(files(r).Extension, ""))
            End If
        Next r
        cmbTables.Text = pSettings.HolidaysFilename.Replace(".Hol", "").Replace(".hol", "")

    End Sub
    Private Sub tsbAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAdd.Click
        Dim dr As DataRow = NewDataRowHolidaysNew(dtHolidaysNew)
        ' The row count is read before the row is added, so with 4 rows the new name is "New_4".
        dr.Item("Name") = "New_" & dtHolidaysNew.Rows.Count.ToString
        dtHolidaysNew.Rows.Add(dr)
        dtHolidaysNew.AcceptChanges()
        RefreshBinding()
        ' Because the view is sorted by Days, the new row is found by its Days key, which sets
        ' HolidaysIndex before editing.
        SignRow(CInt(dr.Item("Days")))
        Dim EditMode As Boolean = False
        ' EditMode False means that cancelling the dialog deletes this new row again.
        EditHoliday_Sub(dvHolidaysNew.Item(HolidaysIndex), EditMode)
    End Sub

    Private Sub tsbEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEdit.Click
        Dim EditMode As Boolean = True
        ' Beeps instead of editing when the index is before the first row or past the last row,
        ' for example on an empty list.
        If HolidaysIndex < 0 Or HolidaysIndex > dvHolidaysNew.Count - 1 Then
            Beep()
            Return

        End If
        EditHoliday_Sub(dvHolidaysNew.Item(HolidaysIndex), EditMode)
    End Sub

    ''' <summary>
    ''' Shared by add and edit: copies the row into the default frmEditHolidayRecord instance, shows
    ''' it modally and acts on IsOkExit, which is reset to False first so that only the dialog's OK
    ''' path sets it.
    ''' </summary>
    Private Sub EditHoliday_Sub(ByRef Dv As DataRowView, ByVal EditMode As Boolean)


        BindDataRowToForm(Dv)


        Dim f As frmEditHolidayRecord = frmEditHolidayRecord
        With f
            .conInterfaceLanguage = InterfaceLanguage
            .IsOkExit = False
            .ShowDialog()
            ' Cancelling a new record removes it; cancelling an existing record leaves it
            ' untouched.
            If (.IsOkExit = False) And (EditMode = False) Then

                dvHolidaysNew.Item(HolidaysIndex).Delete()
                dtHolidaysNew.AcceptChanges()
            ElseIf (f.IsOkExit = True) Then

                BindDataRow_From_Form(Dv)
                dtHolidaysNew.AcceptChanges()
                conFileChanged = True


                ' Saving may change Days and move the row within the sorted view; reselecting by
                ' Days keeps the grid, the index and the calendar on the edited row.
                SignRow(CInt(Dv("Days")))
            End If
        End With
        f = Nothing

    End Sub

    ''' <summary>
    ''' Fills the editor's start, end and name fields; the end date uses the same inclusive rule as
    ''' conIndex, so a duration of 1 makes the end equal the start.
    ''' </summary>
    Private Sub BindDataRowToForm(ByVal Dv As DataRowView)
        Dim f As frmEditHolidayRecord = frmEditHolidayRecord

        Dim date1 As New DateTime(CInt(Dv("Year")), CInt(Dv("Month")), CInt(Dv("Day")))
        f.dtpStart.Value = date1
        Dim Dur As Int16 = CShort(Dv("DaysDuration"))
        f.dtpEnd.Value = date1.AddDays(Dur - 1)

        f.txtName.Text = CStr(Dv.Item("Name"))

        f.ShowDateRange()
        f = Nothing
    End Sub

    ''' <summary>
    ''' Writes the editor's values back into the row, deriving every date column from the two date
    ''' pickers so the columns stay consistent.
    ''' </summary>
    Private Sub BindDataRow_From_Form(ByRef Dv As DataRowView)

        Dim f As frmEditHolidayRecord = frmEditHolidayRecord

        Dv.Item("Name") = f.txtName.Text
        Dv("Day") = CInt(f.dtpStart.Value.Day)
        Dv("Month") = CInt(f.dtpStart.Value.Month)
        Dv("Year") = CInt(f.dtpStart.Value.Year)
        ' The +1 makes the duration inclusive, matching the Dur - 1 used when the row is read
        ' back.
        Dv.Item("DaysDuration") = TicksToDays(f.dtpEnd.Value.Ticks - f.dtpStart.Value.Ticks) + 1
        ' Days holds the start date as a day count; it is both the view's sort key and the key
        ' SignRow searches.
        Dv.Item("Days") = TicksToDays(f.dtpStart.Value.Ticks)

        Dim DayStart As New DateTime(CInt(Dv("Year")), CInt(Dv("Month")), CInt(Dv("Day")))
        ' StartStr and EndStr are the visible date columns, rebuilt here from the same start and
        ' duration in the system's short date format.
        Dv("StartStr") = FormatDateTime(DayStart, DateFormat.ShortDate)
        Dv("EndStr") = FormatDateTime(DayStart.AddDays(Dv("DaysDuration") - 1), DateFormat.ShortDate)

        f = Nothing
    End Sub
    ''' <summary>
    ''' DataView.Find searches the view's sort column, Days, and returns -1 when no row has that
    ''' value.
    ''' </summary>
    Public Sub SignRow(ByVal Days As Integer)
        Dim index As Int16 = -1
        index = dvHolidaysNew.Find(Days)

        ' A result of -1 clears the grid's current cell; otherwise the Name cell of that row
        ' becomes current.
        If (index = -1) Then dg1.CurrentCell = Nothing Else dg1.CurrentCell = dg1.Item("Name", index)


        ' A -1 is passed on as well; conIndex stores it, and its catch leaves the calendar as it
        ' was.
        conIndex = index

    End Sub

    ''' <summary>
    ''' Re-points the shared view at the current dtHolidaysNew and reapplies the sort and column
    ''' setup; this is needed after the table is replaced or bulk-deleted.
    ''' </summary>
    Private Sub RefreshBinding()
        dvHolidaysNew = dtHolidaysNew.DefaultView
        dvHolidaysNew.Sort = "Days"
        dg1.DataSource = dvHolidaysNew

        ' The date parts, the Days key and the duration stay bound but hidden; the remaining
        ' columns, such as Name, StartStr and EndStr, stay visible.
        dg1.Columns("Days").Visible = False
        dg1.Columns("Day").Visible = False
        dg1.Columns("Month").Visible = False
        dg1.Columns("Year").Visible = False
        dg1.Columns("DaysDuration").Visible = False
        ' Languages 1 and 2 set their own header names; every other value gets English headers.
        Select Case InterfaceLanguage
            Case 1
                dg1.Columns("DaysDuration").HeaderText = "משך"
                dg1.Columns("Year").HeaderText = "שנה"
                dg1.Columns("Month").HeaderText = "חודש"
                dg1.Columns("Day").HeaderText = "יום"
                dg1.Columns("Name").HeaderText = "שם החופשה"

                dg1.Columns("StartStr").HeaderText = "התחלה"
                dg1.Columns("EndStr").HeaderText = "סיום"

            Case 2
                dg1.Columns("DaysDuration").HeaderText = "Duration"
                dg1.Columns("Year").HeaderText = "Year"
                dg1.Columns("Month").HeaderText = "Month"
                dg1.Columns("Day").HeaderText = "Day"
                dg1.Columns("Name").HeaderText = "اسم اجازة"

                dg1.Columns("StartStr").HeaderText = "بدايه"
                dg1.Columns("EndStr").HeaderText = "انهاء"

            Case Else
                dg1.Columns("DaysDuration").HeaderText = "Duration"
                dg1.Columns("Year").HeaderText = "Year"
                dg1.Columns("Month").HeaderText = "Month"
                dg1.Columns("Day").HeaderText = "Day"
                dg1.Columns("Name").HeaderText = "Holiday Name"

                dg1.Columns("StartStr").HeaderText = "Start"
                dg1.Columns("EndStr").HeaderText = "End"
        End Select

        ' Column sorting is turned off so the grid's row order always equals the view's Days
        ' order, which HolidaysIndex refers to.
        For r As Int16 = 0 To dg1.Columns.Count - 1
            dg1.Columns(r).SortMode = DataGridViewColumnSortMode.NotSortable
        Next r

    End Sub
    ''' <summary>
    ''' Deletes the selected row after a Yes answer and writes the file immediately instead of
    ''' marking it changed.
    ''' </summary>
    Private Sub tsbDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDelete.Click


        If ((HolidaysIndex >= 0) And (dvHolidaysNew.Count > 0)) Then
            ' The position is kept before the delete so the next selection can be chosen from it.
            Dim iRow As Int16 = CInt(HolidaysIndex)
            Dim currName As String

            Try
                currName = dvHolidaysNew(HolidaysIndex).Item("Name")
            Catch ex As Exception
                currName = "Nothing"
            End Try

            Dim ans As Integer = MsgBox(cDictionary.SelectValue("החופשה הנבחרת תמחק!", InterfaceLanguage), MsgBoxStyle.MsgBoxRight + _
                                        MsgBoxStyle.MsgBoxRtlReading + MsgBoxStyle.YesNo, currName)
            ' 6 is MsgBox's Yes result; any other answer cancels the delete.
            If (ans <> 6) Then Return

            dvHolidaysNew.Item(HolidaysIndex).Delete()
            dtHolidaysNew.AcceptChanges()
            Save_Holidays_File()
            RefreshBinding()

            ' The selection moves to the row above, e.g. deleting row 3 selects row 2, while
            ' deleting row 0 selects the new first row.
            If (iRow > 0) Then conIndex = iRow - 1 Else conIndex = 0

        End If

    End Sub

    ''' <summary>
    ''' Clears every row after a Yes answer but only marks the file changed, without saving.
    ''' </summary>
    Private Sub tsbDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDeleteAll.Click

        Dim ans As Integer = MsgBox(cDictionary.SelectValue("כל החופשות ימחקו!", InterfaceLanguage), MsgBoxStyle.MsgBoxRight + _
         MsgBoxStyle.MsgBoxRtlReading + MsgBoxStyle.YesNo, "")
        If (ans <> 6) Then Return
        ' Deleting from the last index down keeps the remaining indexes valid as rows leave the
        ' view.
        For r As Int16 = dvHolidaysNew.Count - 1 To 0 Step -1
            dvHolidaysNew.Item(r).Delete()
        Next r
        dtHolidaysNew.AcceptChanges()
        conFileChanged = True
        RefreshBinding()
    End Sub

    ''' <summary>
    ''' The change check runs before the dialog; a file chosen outside the Holidays folder is copied
    ''' into it, and then the table is loaded.
    ''' </summary>
    Private Sub tsbImports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbImports.Click
        Dim ofd As New OpenFileDialog()

        Holidays_AlramAboutChange(conFileChanged)

        With ofd
            .FileName = ""
            .Filter = "Holidyas Files (*.hol)|*.hol"
            .InitialDirectory = MainPath & "Holidays"
            If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then


                Dim file As System.IO.FileInfo
                Try
                    file = New IO.FileInfo(.FileName)
                    ' The folder paths are compared as exact strings; on a mismatch the copy is
                    ' made, but the table is still read from the chosen path.
                    If file.DirectoryName <> MainPath & "Holidays" Then
                        FileCopy(.FileName, MainPath & "Holidays\" & file.Name)
                    End If

                    OpenHolidaysNewTable(.FileName)
                    RefreshBinding()
                    conFileChanged = False
                    conIndex = 0
                    ' Only the bare file name is stored, so later saves and reloads use the file
                    ' in the Holidays folder.
                    conFileName = file.Name

                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

            Else
                Return
            End If
        End With
    End Sub

    ''' <summary>
    ''' Save As accepts only paths inside the Holidays folder, compared as exact strings, so that
    ''' the combo list can find the file.
    ''' </summary>
    Private Sub tsbSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSaveAs.Click
        Dim sfd As New SaveFileDialog()
        With sfd
            .FileName = ""
            .Filter = "Holidays Files (*.hol)|*.hol"
            .InitialDirectory = MainPath & "Holidays"
            If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                Dim file As New IO.FileInfo(.FileName)
                If file.Directory.FullName <> .InitialDirectory Then
                    MsgBox("Save only in Holidays directory")
                    Return
                End If
                ' After writing, the list is refreshed, the changed flag is cleared and the new
                ' name becomes current.
                SaveSimpleDataTable(.FileName, dtHolidaysNew)
                RefreshTableList()
                conFileChanged = False
                conFileName = file.Name

            Else
                Return
            End If
        End With
    End Sub

    Private Sub mc1_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc1.DateChanged


    End Sub

    ''' <summary>
    ''' Reassigning the index to itself repaints the stored holiday's range, so a date clicked on
    ''' the focused calendar is replaced by the selected holiday; changes made while the calendar is
    ''' not focused are left alone.
    ''' </summary>
    Private Sub mc1_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc1.DateSelected
        If mc1.Focused Then
            conIndex = conIndex
        End If

    End Sub

    ''' <summary>
    ''' Moves the calendar to the current date without changing the selected row; btnToday does the
    ''' same.
    ''' </summary>
    Private Sub tsbToday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbToday.Click
        mc1.SetDate(Now)
    End Sub

    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click
        Save_Holidays_File()
    End Sub

    ''' <summary>
    ''' The Advanced box shows or hides the editing toolbar, and double-click editing checks the
    ''' same box.
    ''' </summary>
    Private Sub chkAdvance_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAdvance.CheckedChanged
        ts1.Visible = chkAdvance.Checked
    End Sub

    Private Sub btnToday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToday.Click
        mc1.SetDate(Now)
    End Sub
    ''' <summary>
    ''' Loads the table named in the combo from the Holidays folder; it is also called after a
    ''' download to reload the current choice.
    ''' </summary>
    Private Sub cmbTables_SelectedIndexChanged_Sub()

        ' -1 means no list item is chosen, for example while text is typed or the list has been
        ' cleared.
        If (cmbTables.SelectedIndex < 0) Then Return

        ' The conFileName setter writes the bare name back to the combo text, so cmbTables.Text is
        ' read before that happens.
        conFileName = cmbTables.Text & ".hol"

        Dim FileName As String = MainPath & "Holidays\" & conFileName
        Dim file As New System.IO.FileInfo(FileName)

        OpenHolidaysNewTable(FileName)
        ' The date shown is the file's last write time in the short date format.
        txtUpdatedAt.Text = FormatDateTime(file.LastWriteTime, DateFormat.ShortDate)
        RefreshBinding()
        ' A freshly loaded table counts as unchanged and starts at row 0.
        conFileChanged = False
        conIndex = 0
    End Sub
    Private Sub cmbTables_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTables.SelectedIndexChanged
        cmbTables_SelectedIndexChanged_Sub()
    End Sub

    ''' <summary>
    ''' Creates an empty table under a name the user types and saves it right away.
    ''' </summary>
    Private Sub tsbNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNew.Click
        Dim HolidayName As String
        If InterfaceLanguage = 1 Then
            HolidayName = InputBox("הקלד שם חדש")
        Else
            HolidayName = InputBox("Type a new name")
        End If
        ' InputBox returns an empty string on Cancel, so both Cancel and a blank name stop here.
        If HolidayName.Trim = "" Then Return
        HolidayName = HolidayName & ".hol"
        ' The name is set before Holidays_AlramAboutChange and Save_Holidays_File, so both run
        ' with the new name already in pSettings.HolidaysFilename.
        conFileName = HolidayName
        Holidays_AlramAboutChange(conFileChanged)

        ' Replacing the shared table is why RefreshBinding must run below.
        dtHolidaysNew = CreateNewHolidaysNewTable("Holidays")

        Save_Holidays_File()

        RefreshBinding()

        RefreshTableList()


    End Sub

    ''' <summary>
    ''' OK always saves before closing.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Save_Holidays_File()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Deletes the current table's file after a Yes answer and selects a neighbouring entry, which
    ''' loads it through the combo handler.
    ''' </summary>
    Private Sub tsbDeleteFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDeleteFile.Click
        If ((cmbTables.SelectedIndex >= 0) And (cmbTables.Items.Count > 0)) Then
            Dim iRow As Int16 = cmbTables.SelectedIndex
            Dim currName As String

            Try
                currName = cmbTables.Text
            Catch ex As Exception
                currName = "Nothing"
            End Try

            Dim ans As Integer = MsgBox(cDictionary.SelectValue("הקובץ הנבחר ימחק!", InterfaceLanguage), MsgBoxStyle.MsgBoxRight + _
                                        MsgBoxStyle.MsgBoxRtlReading + MsgBoxStyle.YesNo, currName)
            If (ans <> 6) Then Return

            ' The path comes from conFileName, which follows the combo selection.
            FileIO.FileSystem.DeleteFile(MainPath & "Holidays\" & conFileName)
            RefreshTableList()
            ' The selection moves up one entry; if the first entry was deleted, index 0 is tried,
            ' and a failure on an empty list is ignored.
            If (iRow > 0) Then
                cmbTables.SelectedIndex = iRow - 1
            Else
                Try
                    cmbTables.SelectedIndex = 0
                Catch ex As Exception
                End Try
            End If

        End If
    End Sub

    ''' <summary>
    ''' Replaces the tables for the program kind with downloaded copies, after a warning that manual
    ''' changes will be lost.
    ''' </summary>
    Private Sub btnDownloadUpdateHolidays_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownloadUpdateHolidays.Click

        If MsgBox("עדכון חופשות ימחק את עדכוני החופשות שהוזנו ידנית", MsgBoxStyle.OkCancel, "אזהרה") = MsgBoxResult.Cancel Then Return

        Dim allUpdated As Boolean

        ' A Prog_Kind outside these cases leaves allUpdated False, so the failure message is
        ' shown.
        Select Case Prog_Kind
            Case "Alarm_Pub", "Alarm_Doe"
                ' And does not short-circuit, so every file is downloaded even after one fails;
                ' allUpdated is True only if all of them succeed.
                allUpdated = UpdateHolidayFile("No Holidays") And
                             UpdateHolidayFile("USA School Vacation") And
                             UpdateHolidayFile("USA Jewish Vacation")

            Case "Alarm_IL"
                allUpdated = UpdateHolidayFile("druzi", "המגזר הדרוזי") And
                             UpdateHolidayFile("charedi banot", "המגזר החרדי בנות") And
                             UpdateHolidayFile("charedi banim", "המגזר החרדי בנים") And
                             UpdateHolidayFile("yehudi", "המגזר היהודי") And
                             UpdateHolidayFile("aravi", "الوسط العربي") And
                             UpdateHolidayFile("dati leumi", "ישיבות תיכוניות ואולפנות")

            Case "Alarm_Puzzle"
                allUpdated = UpdateHolidayFile("aravi", "الوسط العربي")
        End Select

        If (allUpdated = True) Then
            ' The messages follow pSettings.InterfaceLanguage rather than the form's own field; a
            ' value outside 0 to 2 shows no message.
            Select Case pSettings.InterfaceLanguage
                Case 1
                    showMsg("החופשות עודכנו בהצלחה", pSettings.InterfaceLanguage, "עדכון חופשות")
                Case 0
                    showMsg("Holidays were successfully updated", pSettings.InterfaceLanguage, "Holidays update")
                Case 2
                    showMsg("تم تحديث العطل بنجاح", pSettings.InterfaceLanguage, "تحديث للعطلات")
            End Select

            ' Reloads the currently selected table so the grid shows the downloaded data.
            Call cmbTables_SelectedIndexChanged_Sub()
        Else
            Select Case pSettings.InterfaceLanguage
                Case 1
                    showMsg("עדכון החופשות נכשל", pSettings.InterfaceLanguage, "עדכון חופשות")
                Case 0
                    showMsg("Holidays updated failed", pSettings.InterfaceLanguage, "Holidays update")
                Case 2
                    showMsg("فشل التحديث للعطلات", pSettings.InterfaceLanguage, "تحديث للعطلات")
            End Select
        End If

    End Sub
    ''' <summary>
    ''' Downloads one table, stored as .txt on the server, into a .hol file in the Holidays folder;
    ''' the local name defaults to the web name.
    ''' </summary>
    Private Function UpdateHolidayFile(ByVal WebFilename As String, Optional ByVal LocalFilename As String = "") As Boolean
        Dim Url As String = ""
        If LocalFilename = "" Then LocalFilename = WebFilename
        ' The base address depends on Prog_Kind; any other kind leaves it empty.
        Select Case Prog_Kind
            Case "Alarm_Pub", "Alarm_Doe"
                Url = "http://www.updates-us.example/storage/holidays/"

            Case "Alarm_IL", "Alarm_Puzzle"
                Url = "http://www.updates-il.example/storage/holidays/"

        End Select

        ' The last argument is 1000 * 10 = 10000; the Boolean from DownloadFile_To is returned
        ' unchanged.
        Return DownloadFile_To(Url & WebFilename & ".txt", MainPath & "Holidays\" & LocalFilename & ".hol", False, 1000 * 10)
    End Function

    ''' <summary>
    ''' Uses the reverse of UpdateHolidayFile's naming: copies a local .hol table to a .txt file
    ''' named after its web name in the same folder; any exception returns False.
    ''' </summary>
    Private Function SaveWebHolidayFile(ByVal WebFilename As String, ByVal LocalFilename As String) As Boolean
        Try
            My.Computer.FileSystem.CopyFile(MainPath & "Holidays\" & LocalFilename & ".hol", MainPath & "Holidays\" & WebFilename & ".txt")
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Removes every row dated before a fixed cutoff, then commits the changes, saves the file and
    ''' rebinds the grid.
    ''' </summary>
    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        For i As Int16 = 0 To dvHolidaysNew.Count - 1
            For Each dr As DataRowView In dvHolidaysNew
                With dr
                    ' Each row's date is rebuilt from its Year, Month and Day columns.
                    Dim rowDate As New DateTime(CInt(.Item("Year")), CInt(.Item("Month")), CInt(.Item("Day")))
                    If rowDate < New DateTime(2017, 7, 1) Then
                        dr.Delete()
                    End If
                End With
            Next
        Next


        dtHolidaysNew.AcceptChanges()
        Save_Holidays_File()
        RefreshBinding()
    End Sub

    Private Sub lblUpdatedAt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUpdatedAt.Click
    End Sub

    ''' <summary>
    ''' After an OK confirmation, double-clicking the label writes .txt copies of the six tables
    ''' under their web names.
    ''' </summary>
    Private Sub lblUpdatedAt_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblUpdatedAt.DoubleClick
        If MsgBox("SAVE", vbOKCancel) = vbOK Then

            Dim allSaved = SaveWebHolidayFile("druzi", "המגזר הדרוזי") And
                           SaveWebHolidayFile("charedi banot", "המגזר החרדי בנות") And
                           SaveWebHolidayFile("charedi banim", "המגזר החרדי בנים") And
                           SaveWebHolidayFile("yehudi", "המגזר היהודי") And
                           SaveWebHolidayFile("aravi", "الوسط العربي") And
                           SaveWebHolidayFile("dati leumi", "ישיבות תיכוניות ואולפנות")

            ' The beep signals that all six copies succeeded; And runs every copy regardless of
            ' earlier results.
            If allSaved = True Then Beep()


        End If
    End Sub
End Class
