' Shows one month as a seven-by-six grid of ucOneDay cells. The month is either a civil month or a
' Hebrew month laid out on civil dates, and the control adds month and year lists for both
' calendars, a time picker, now buttons and a timer. The selected date lives in MyCivilDate:
' writing conCivilDate rebuilds the grid through Refresh_Monthly_Sch when the day changes,
' resynchronises the lists and moves the frame through GetPoint and SetFrame. Day clicks, arrow
' keys, the lists and the now buttons only raise CivilDate_Changed with a proposed date, so the
' grid moves once the owner writes that date back; the timer and the time picker set conCivilDate
' themselves before raising it. Most appearance and setting properties copy their value into all
' 42 cells, and layout waits for AfterNew and AfterLoad.
Imports System.IO.Path
Imports System.Math
Imports CSS
Imports System.Media
Imports Bass.Net

Public Class ucMonthlyCal_A
    ''' <summary>
    ''' Created in code rather than on the form and placed in pnlCalendarType by the constructor;
    ''' its Enter event goes to cmb_GotFocus, so focusing it suspends arrow-key browsing just as the
    ''' lists do.
    ''' </summary>
    Dim ucTimePicker1 As New ucTimePickerNew

    ''' <summary>
    ''' Indexed (column, row), columns 0 to 6 and rows 0 to 5, all 42 built in New; column x of row
    ''' w shows the month's first day plus x + 7w minus the first day's column offset.
    ''' </summary>
    Public DaysArr(6, 5) As ucOneDay
    Public Point As Point
    ''' <summary>
    ''' Read only by SetFrame: when False the control never pulls focus into txtBrowseKeys, even in
    ''' Browse_Key state.
    ''' </summary>
    Public IsFocused As Boolean = True
    ''' <summary>
    ''' Set True as the last step of New, so SizeChanged events raised while InitializeComponent
    ''' builds the form do not lay out cells that do not exist yet.
    ''' </summary>
    Private AfterNew As Boolean = False
    ''' <summary>
    ''' Only read in this class: Refresh_Monthly_Sch, uc_SizeChanged and SetMonthNameFontAndVisible
    ''' all return at once while it is False.
    ''' </summary>
    Public AfterLoad As Boolean = False

    ''' <summary>
    ''' The selected date and time, with Hours as a fractional hour of the day, e.g. 13.5 for 13:30;
    ''' only the conCivilDate setter, SetTime and the zero-hour bump in Refresh_Monthly_Sch write
    ''' it.
    ''' </summary>
    Private MyCivilDate As Civil_Date
    ''' <summary>
    ''' Hebrew form of MyCivilDate, recomputed with the place's time zone only when conCivilDate
    ''' changes the day; the Hebrew list handlers change its Year or Month before converting it
    ''' back.
    ''' </summary>
    Private myHebDate As Hebrew_Date
    Private MySelDayColRow As Point

    Private myBackColor As Drawing.Color
    Private myShabat_Chag_BackColor As Drawing.Color
    Private myShabat_Chag_ForeColor As Drawing.Color
    Private myFont As New Drawing.Font("Arial", 12)
    ''' <summary>
    ''' 0 and 3 stop tmrCalendar, 1 makes each tick advance MyCivilDate by one second, and any other
    ''' value, including this default of 2, makes each tick follow the system clock.
    ''' </summary>
    Private myState As Byte = 2
    Private myEnable As Boolean = True
    ''' <summary>
    ''' Layout and arrow keys test only for the exact text LeftToRight; any other value, this
    ''' default included, gives a right-to-left week.
    ''' </summary>
    Private myRightToLeft As String = "RightToLeft"
    Private myChool As Boolean = False
    Private myPlace As PlaceProperties
    Private myHebAndCivil As Boolean
    ''' <summary>
    ''' Value 1 fills the lists with Gim and HebMonthName text; 0 and 2 fill them with numeric years
    ''' and HebMonthNameEng names.
    ''' </summary>
    Dim InterfaceLanguage As Byte = 1
    Const Browse_Cmb As String = "Browse_Cmb"
    Const Browse_Key As String = "Browse_Key"
    ''' <summary>
    ''' Browse_Key lets arrow keys move the day and lets SetFrame pull focus. Browse_Cmb, set when a
    ''' list or the time picker gets focus, turns both off until a day cell is clicked.
    ''' </summary>
    Dim BrowseState As String = Browse_Key
    ' True while conCivilDate writes the month and year lists, so their SelectedIndexChanged is
    ' not taken as the user's.
    Private mySettingDate As Boolean

    Public Event CivilDate_Changed(ByVal selCivilDate As Civil_Date, ByVal ObjType As Type)
    Public Event CalendarType_Changed(ByVal CalendarType As String)

    ''' <summary>
    ''' Recomputes the civil date of every cell from MyCivilDate and the calendar type, marks cells
    ''' outside the shown month, and redraws. In Civil mode the month is the civil month of
    ''' MyCivilDate; in any other mode it is the Hebrew month that holds it, so the grid starts from
    ''' that Hebrew month's first day. Conversions here use a time zone of 0, not the place's zone.
    ''' </summary>
    Public Sub Refresh_Monthly_Sch()

        If Not AfterLoad Then Exit Sub

        Dim ColMonthOut As Short
        Dim CivilMonthName, CivilYear, CivilYear2, ShortHebMonthName, ShortHebYear As String

        Dim MonthFirstCivilDate As Civil_Date, selHebDate As Hebrew_Date
        Dim MonthLastCivilDate As Civil_Date, MonthLastHebrewDate As Hebrew_Date
        Dim MonthFirstheb As Hebrew_Date
        Dim CurHebDate As Hebrew_Date

        Dim myJD As Double, inverse As Short
        Dim myOneDay As ucOneDay

        Dim myHebMonthName, HebMonthName2, HebYear2 As String

        Dim FirstLastDaysTemp As DateTime

        Dim myDate As Civil_Date
        Dim total As Short, InMonthDayCountOfLastMonthRow, FirstMonthDayOfWeek As Short

        Dim totalCounter, month_and_year_ShabatCounter As Integer
        Dim Hmonth_number As Short
        Dim Hyear_diff As Int16
        Dim MinYear As Short
        Dim Year, selected_year As Int16
        Dim Month, diff, selected_month, DateDiff As Int16

        Dim HmonthDays, dayNumber As Int16

        Dim diff2, FirstMonthDayDiff, w, x, ColMonthOutName, z As Int16

        Dim myTimeZone As Single = 0

        If 0 = MyCivilDate.Hours Then MyCivilDate.Hours = 0.0001  ' try this to fix if 00:00 and not 00:00:01

        ' Its Hebrew month decides, in Hebrew mode, both the month shown and which cells count as
        ' inside it.
        CurHebDate = CivilDateToHebrew_Date(MyCivilDate, myTimeZone) 'תאריך עברי לחודשי start

        Select Case pSettings.sel_Calendar_Type

            Case "Civil"

                MonthFirstCivilDate = CivilDate(MyCivilDate.Year, MyCivilDate.Month, 1, MyCivilDate.Hours)
                MonthFirstheb = CivilDateToHebrew_Date(MonthFirstCivilDate, myTimeZone)

                ' The month's day count doubles as the day number of its last date.
                InMonthDayCountOfLastMonthRow = MonthDays(MyCivilDate.Year, MyCivilDate.Month)
                MonthLastCivilDate = CivilDate(MyCivilDate.Year, MyCivilDate.Month, InMonthDayCountOfLastMonthRow, MyCivilDate.Hours)
                MonthLastHebrewDate = CivilDateToHebrew_Date(MonthLastCivilDate, myTimeZone)

            Case Else
                MonthFirstheb = HebrewDate(CurHebDate.Year, CurHebDate.Month, 1, CurHebDate.Hours)

                MonthFirstCivilDate = HebDateToCivilDate(MonthFirstheb, myTimeZone)


                InMonthDayCountOfLastMonthRow = HebMonthDaysCount(CurHebDate.Year, CurHebDate.Month)
                MonthLastHebrewDate = HebrewDate(CurHebDate.Year, CurHebDate.Month, InMonthDayCountOfLastMonthRow, CurHebDate.Hours)

                MonthLastCivilDate = HebDateToCivilDate(MonthLastHebrewDate, myTimeZone)

        End Select

        ' One less than the value JdToDay gives for the month's first day is the column where row
        ' 0 puts that day; e.g. a value of 3 gives 2, so cell (2,0) is the first and cells (0,0)
        ' and (1,0) are the two days before it.
        myJD = CivilDateToJD(MonthFirstCivilDate, myTimeZone)
        FirstMonthDayDiff = JdToDay(myJD, myTimeZone) - 1

        'show data for dates between first and last days of the month
        For w = 0 To 5

            For x = 0 To 6

                myOneDay = DaysArr(x, w)

                ' Offset from the first day is x + 7w - FirstMonthDayDiff; with FirstMonthDayDiff
                ' 2, cell (0,0) gets -2, cell (2,0) gets 0 and cell (6,5) gets 6 + 35 - 2 = 39.
                myOneDay.conCivilDate = AddDaysToCivilDate(MonthFirstCivilDate, x + w * 7 - FirstMonthDayDiff)
                dayNumber = myOneDay.conCivilDate.Day
                ' Only the exact strings Civil and Hebrew set conOutOfMonth here; any other
                ' calendar type leaves each cell's previous flag. Hebrew mode compares only the
                ' month number, not the year.
                Select Case pSettings.sel_Calendar_Type
                    Case "Civil"
                        myOneDay.conOutOfMonth = (myOneDay.conCivilDate.Month <> MyCivilDate.Month)
                    Case "Hebrew"
                        selHebDate = CivilDateToHebrew_Date(myOneDay.conCivilDate, myTimeZone)
                        myOneDay.conOutOfMonth = (selHebDate.Month <> CurHebDate.Month)
                End Select


                myOneDay.Refresh()
                myOneDay = Nothing

            Next

        Next

        'formats month name for display

        myHebMonthName = HebMonthName(MonthFirstheb.Year, MonthFirstheb.Month).Replace("מנחם ", "")
        ShortHebYear = Gim(MonthFirstheb.Year, True).Replace("ה׳", "")

        myHebMonthName = HebMonthName(MonthLastHebrewDate.Year, MonthLastHebrewDate.Month).Replace("מנחם ", "")
        HebYear2 = Gim(MonthLastHebrewDate.Year, True).Replace("ה׳", "")

        If HebYear2 = ShortHebYear Then

            HebYear2 = ""

        Else

            HebYear2 = "-" & Strings.Right(HebYear2, 3)

        End If

        CivilMonthName = LmonthNameEng(MonthFirstCivilDate.Month)

        CivilYear = MonthFirstCivilDate.Year.ToString

        CivilMonthName = LmonthNameEng(MonthLastCivilDate.Month)

        CivilYear2 = MonthLastCivilDate.Year.ToString

        If CivilYear2 = CivilYear Then

            CivilYear2 = ""

        Else

            ' to take only 20 of 2008 and not 20 and 08
            CivilYear2 = " - " & CivilYear2.Replace(CivilYear2.Substring(0, 2), "")

        End If

        ' Layout comes last because the row count uc_SizeChanged uses depends on conOutOfMonth of
        ' cell (0,5), which the loop above has just set; the layout pass also reframes the
        ' selected day.
        SetMonthNameFontAndVisible()

        uc_SizeChanged()

    End Sub

    ''' <summary>
    ''' Changes only the hour of the selected date and hands it to all 42 cells; unlike conCivilDate
    ''' it does not update the time picker, rebuild the grid or move the frame.
    ''' </summary>
    Public Sub SetTime(ByVal SelHours As Double)

        MyCivilDate.Hours = SelHours

        Dim x, y As Short

        For x = 0 To 6

            For y = 0 To 5

                DaysArr(x, y).SetTime(SelHours)

            Next

        Next

    End Sub

    ''' <summary>
    ''' Fills the seven weekday header labels. Dictionary lookups set every label first. With
    ''' ShortName False, language 0 replaces them with the first three characters of WeekDayNameLang
    ''' and language 1 with its full text, while other languages keep the dictionary text. With
    ''' ShortName True the labels get one Gim character in Hebrew mode or the digits 1 to 7
    ''' otherwise.
    ''' </summary>
    Private Sub SetWeeklyDaysCaptions(ByVal ShortName As Boolean)

        Dim Shabat As Boolean = True

        lbl1.Text = cDictionary.SelectValue("ראשון", InterfaceLanguage)
        lbl2.Text = cDictionary.SelectValue("שני", InterfaceLanguage)
        lbl3.Text = cDictionary.SelectValue("שלישי", InterfaceLanguage)
        lbl4.Text = cDictionary.SelectValue("רביעי", InterfaceLanguage)
        lbl5.Text = cDictionary.SelectValue("חמישי", InterfaceLanguage)
        lbl6.Text = cDictionary.SelectValue("שישי", InterfaceLanguage)
        lbl7.Text = cDictionary.SelectValue("שבת", InterfaceLanguage)

        Dim i As Short

        For i = 0 To 6

            Dim lbl As New Label

            ' Labels are found by name, so lbl1 to lbl7 must stay children of pnlDays; label i + 1
            ' gets weekday number i + 1.
            lbl = pnlDays.Controls("lbl" & (i + 1).ToString)

            With lbl

                Select Case ShortName
                    Case False
                        Select Case InterfaceLanguage
                            Case 0
                                .Text = WeekDayNameLang(CShort(i + 1), 0).Substring(0, 3)
                            Case 1
                                .Text = WeekDayNameLang(CShort(i + 1), 1)
                        End Select
                    Case Shabat

                        If pSettings.sel_Calendar_Type = "Hebrew" Then

                            ' Only the first character of the Gim text is kept, with the
                            ' one-letter replacement on the next line applied to it.
                            .Text = Gim(CShort(i + 1), True)(0)
                            .Text = .Text.Replace("ז", "ש")

                        Else

                            .Text = (i + 1).ToString

                        End If

                End Select

            End With

        Next

    End Sub

    ''' <summary>
    ''' Sizes the header font to 2.5% of the control's width, lowered to 4% of its height when that
    ''' is smaller, and to 20 points at most. E.g. width 800 and height 300 give 20 then 12, so 12
    ''' points; width 1200 and height 1000 give 30, kept below 40, then capped to 20. The early
    ''' returns keep the size above zero, which the Font constructor requires.
    ''' </summary>
    Private Sub SetMonthNameFontAndVisible()

        If Not AfterLoad Then Exit Sub

        If Me.Width = 0 Then Exit Sub
        If Me.Height <= 0 Then Exit Sub


        Dim myMaxFontSize As Single = CSng(Me.Width * 2.5 / 100)

        Dim myFontName As String = myFont.Name.ToString

        If myFontName = "" Then myFontName = "Arial"

        Dim myFontMaxHeight As Single = 0.04     ' 4%

        If (myMaxFontSize > (Me.Height * myFontMaxHeight)) Then

            myMaxFontSize = Me.Height * myFontMaxHeight

        End If

        Dim newFont As New Font(myFontName, myMaxFontSize, FontStyle.Regular)

        ' Above 20 points a new Font is built from myFont's name in the default style instead.
        If newFont.Size > 20 Then newFont = New Font(myFont.Name, 20)

        Dim i As Short

        For i = 0 To 6

            pnlDays.Controls("lbl" & (i + 1).ToString).Font = newFont

        Next

    End Sub

    ''' <summary>
    ''' Setting it re-lays out labels and cells at once; txtBrowseKeys_KeyDown reads the same value
    ''' to decide which way Left and Right move.
    ''' </summary>
    Public Property conRightToLeft() As String

        Get

            Return myRightToLeft

        End Get

        Set(ByVal value As String)

            myRightToLeft = value

            uc_SizeChanged()

        End Set


    End Property


    ''' <summary>
    ''' Pushes the language into every cell, retranslates the radio buttons and tooltips, and
    ''' refills the Hebrew year and month lists. The font is chosen from
    ''' pSettings.InterfaceLanguage, not from the value just set. Item i of cmbHyear is rewritten to
    ''' year 5751 + i for years 5751 to 6000, the mapping conCivilDate and
    ''' cmbHyear_SelectedIndexChanged both use.
    ''' </summary>
    Public WriteOnly Property conInterfaceLanguage() As Byte

        Set(ByVal value As Byte)

            InterfaceLanguage = value

            Dim i, j As Short


            For i = 0 To 6

                For j = 0 To 5

                    DaysArr(i, j).conInterfaceLanguage = InterfaceLanguage

                Next

            Next

            rbnCivil.Text = cDictionary.SelectValue("לועזי", InterfaceLanguage)
            rbnHebrw.Text = cDictionary.SelectValue("עברי", InterfaceLanguage)
            ToolTip1.SetToolTip(btnNowLeft, cDictionary.SelectValue("זמן נוכחי", InterfaceLanguage))
            ToolTip1.SetToolTip(btnNowRight, cDictionary.SelectValue("זמן נוכחי", InterfaceLanguage))
            ToolTip1.SetToolTip(chkTimer, cDictionary.SelectValue("הפעל\הפסק", InterfaceLanguage))
            ToolTip1.SetToolTip(rbnCivil, cDictionary.SelectValue("הצג לוח לועזי", InterfaceLanguage))
            ToolTip1.SetToolTip(rbnHebrw, cDictionary.SelectValue("הצג לוח עברי", InterfaceLanguage))


            Select Case pSettings.InterfaceLanguage
                Case 1
                    changeFontName("Arial", 1, Me)
                Case 2
                    changeFontName("Sakkal majalla", 1, Me)
                Case 0
                    changeFontName("Arial", 1, Me)
            End Select

            Dim index As Short = 5751


            For index = 5751 To 6000

                Select Case InterfaceLanguage

                    Case 1
                        cmbHyear.Items(index - 1 - 5750) = Gim(index, False)
                    Case 0, 2
                        cmbHyear.Items(index - 1 - 5750) = index.ToString

                End Select

            Next

            ' setHmonthNames clears cmbHmonth and so drops its selection, which is why the month
            ' index is set again next; the list handler ignores this write because cmbHmonth lacks
            ' focus.
            setHmonthNames(myHebDate.Year)

            cmbHmonth.SelectedIndex = myHebDate.Month - 1

            Dim shabat As Boolean = False

            SetWeeklyDaysCaptions(shabat)

        End Set

    End Property

    ''' <summary>
    ''' Stores the type in the shared pSettings, so every reader of pSettings.sel_Calendar_Type sees
    ''' it, and rebuilds the grid before switching panels and cells. Only Civil and Hebrew switch
    ''' the panels. SetFrame runs last so GetPoint searches the rebuilt grid. Setting Checked on the
    ''' radio buttons here raises CheckedChanged, but those handlers act only for a focused button.
    ''' </summary>
    Public Property conCalendarType() As String

        Get

            Return pSettings.sel_Calendar_Type

        End Get


        Set(ByVal value As String)

            pSettings.sel_Calendar_Type = value

            Refresh_Monthly_Sch()

            Select Case pSettings.sel_Calendar_Type

                Case "Civil"

                    PnlLeft.Visible = True
                    pnlRight.Visible = False
                    rbnCivil.Checked = True

                Case "Hebrew"

                    PnlLeft.Visible = False
                    pnlRight.Visible = True
                    rbnHebrw.Checked = True

            End Select

            Dim i, j As Short

            For i = 0 To 6

                For j = 0 To 5

                    DaysArr(i, j).conCalendarType = pSettings.sel_Calendar_Type


                Next

            Next

            SetFrame(GetPoint(MyCivilDate))

        End Set

    End Property

    ''' <summary>
    ''' Stored and copied into all 42 cells, the same pattern as conShabat_Chag_ForeColor, conFont,
    ''' conPlace and conHebAndCivil.
    ''' </summary>
    Public Property conShabat_Chag_BackColor As Drawing.Color

        Get

            Return myShabat_Chag_BackColor

        End Get

        Set(ByVal value As Drawing.Color)

            myShabat_Chag_BackColor = value

            Dim i, j As Short

            For i = 0 To 6

                For j = 0 To 5

                    DaysArr(i, j).conShabat_Chag_BackColor = value

                Next

            Next

        End Set

    End Property

    Public Property conShabat_Chag_ForeColor As Drawing.Color

        Get

            Return myShabat_Chag_ForeColor

        End Get

        Set(ByVal value As Drawing.Color)

            myShabat_Chag_ForeColor = value

            Dim i, j As Short

            For i = 0 To 6

                For j = 0 To 5

                    DaysArr(i, j).conShabat_Chag_ForeColor = value

                Next

            Next

        End Set

    End Property

    ''' <summary>
    ''' Colours only the frame controls and this control itself; cells, lists and header labels keep
    ''' the colours conBackColor gives them.
    ''' </summary>
    Public WriteOnly Property conAllBackColor As System.Drawing.Color


        Set(ByVal value As System.Drawing.Color)

            pnlCalendarType.BackColor = value
            pnlRightMargin.BackColor = value
            ucTimePicker1.BackColor = value
            pnlMonth.BackColor = value
            Me.BackColor = value
            rbnHebrw.BackColor = value
            rbnCivil.BackColor = value
            btnNowLeft.BackColor = value
            btnNowRight.BackColor = value

        End Set

    End Property

    ''' <summary>
    ''' Only the day cells get the given value; the control's own background, the four lists and the
    ''' header labels get fixed colours whatever is passed, and the getter returns the stored value
    ''' rather than the control's actual BackColor.
    ''' </summary>
    Public Property conBackColor As Drawing.Color

        Get

            Return myBackColor

        End Get

        Set(ByVal value As Drawing.Color)

            myBackColor = value

            ' This local named BackColor holds a fixed RGB colour, and it is what Me.BackColor
            ' receives below.
            Dim BackColor As Color = Color.FromArgb(233, 239, 246)

            Me.cmbHmonth.BackColor = Color.White
            Me.cmbHyear.BackColor = Color.White
            Me.cmbLmonth.BackColor = Color.White
            Me.cmbLyear.BackColor = Color.White


            Me.BackColor = BackColor

            Dim i, j As Short

            For i = 0 To 6

                For j = 0 To 5

                    DaysArr(i, j).BackColor = value

                Next

            Next

            Dim x As Short

            For x = 0 To 6

                pnlDays.Controls("lbl" & (x + 1).ToString).BackColor = Color.FromArgb(55, 123, 152)

            Next

        End Set

    End Property

    ''' <summary>
    ''' Also the source of the font name SetMonthNameFontAndVisible uses for the header labels,
    ''' though the labels change only on its next call.
    ''' </summary>
    Public Property conFont() As Drawing.Font

        Get

            Return myFont

        End Get

        Set(ByVal value As Drawing.Font)

            myFont = value

            Dim i, j As Short

            For i = 0 To 6

                For j = 0 To 5

                    DaysArr(i, j).conFont = myFont

                Next

            Next

        End Set

    End Property

    ''' <summary>
    ''' Applies to the control, the four lists and all cells, while the header labels are always set
    ''' to white whatever value is passed.
    ''' </summary>
    Public Overloads Property conForeColor() As Drawing.Color

        Get

            Return Me.ForeColor

        End Get

        Set(ByVal value As Drawing.Color)

            Me.ForeColor = value

            Me.cmbHmonth.ForeColor = value
            Me.cmbHyear.ForeColor = value
            Me.cmbLmonth.ForeColor = value
            Me.cmbLyear.ForeColor = value

            Dim i, j As Short

            For i = 0 To 6

                For j = 0 To 5

                    DaysArr(i, j).conForeColor = value

                Next

            Next

            Dim x As Short

            For x = 0 To 6

                pnlDays.Controls("lbl" & (x + 1).ToString).ForeColor = Color.White

            Next

        End Set

    End Property

    ''' <summary>
    ''' Covers the cells, the month list panel, the time picker and the key box, but not the radio
    ''' buttons, the now buttons or the timer; a disabled txtBrowseKeys cannot take the focus
    ''' SetFrame gives it.
    ''' </summary>
    Public Property conEnable As Boolean

        Get

            Return myEnable

        End Get

        Set(ByVal value As Boolean)

            myEnable = value

            Dim i, j As Short
            Dim DayTemp As ucOneDay
            For i = 0 To 6

                For j = 0 To 5
                    DayTemp = DaysArr(i, j)
                    DayTemp.Enabled = value
                    DayTemp = Nothing
                Next

            Next

            pnlMonth.Enabled = value
            ucTimePicker1.Enabled = value
            txtBrowseKeys.Enabled = value

        End Set

    End Property

    ''' <summary>
    ''' Runs tmrCalendar for every value but 0 and 3 and recolours chkTimer to match the timer,
    ''' without changing chkTimer.Checked. The tick handler reads the same value to choose between
    ''' advancing one second and following the clock.
    ''' </summary>
    Public Property conState As Byte

        Get

            Return myState

        End Get

        Set(ByVal value As Byte)

            myState = value

            Select Case myState
                Case 0, 3
                    tmrCalendar.Enabled = False
                Case Else
                    tmrCalendar.Enabled = True
            End Select
            SetColorsChkTimers(tmrCalendar.Enabled)

        End Set

    End Property

    ''' <summary>
    ''' The place goes into every cell before Refresh_Monthly_Sch, so the redrawn cells use it; its
    ''' nTimeZone is also the zone that conCivilDate and the Hebrew list handlers convert with.
    ''' </summary>
    Public Property conPlace As PlaceProperties

        Get

            Return myPlace

        End Get

        Set(ByVal value As PlaceProperties)

            myPlace = value

            Dim i, j As Short

            For i = 0 To 6

                For j = 0 To 5

                    DaysArr(i, j).conPlace = myPlace

                Next

            Next

            Refresh_Monthly_Sch()
        End Set

    End Property

    Public Property conSelDayRowCol As Point

        Get

            Return MySelDayColRow

        End Get

        Set(ByVal value As Point)

            MySelDayColRow = value


        End Set

    End Property

    ''' <summary>
    ''' Time changes from the picker and the timer end here. The time picker always takes the new
    ''' hours and each cell gets them through SetHours, while the grid rebuild and list resync run
    ''' only when the day, month or year differ.
    ''' </summary>
    Public Property conCivilDate() As Civil_Date

        Get

            Return MyCivilDate

        End Get

        Set(ByVal value As Civil_Date)

            ' Only day, month and year are compared; e.g. moving from 14:00 to 15:00 on the same
            ' day keeps same True and skips the rebuild.
            Dim same As Boolean = True

            ucTimePicker1.prTimeSpan = TimeSpan.FromHours(value.Hours)

            same = same And (MyCivilDate.Day = value.Day)
            same = same And (MyCivilDate.Month = value.Month)
            same = same And (MyCivilDate.Year = value.Year)

            MyCivilDate = value


            Dim i, j As Short
            Dim DayTemp As ucOneDay
            For i = 0 To 6

                For j = 0 To 5

                    DayTemp = DaysArr(i, j)
                    DayTemp.SetHours(value.Hours)
                    DayTemp = Nothing

                Next

            Next


            If Not same Then
                Refresh_Monthly_Sch()
                myHebDate = CivilDateToHebrew_Date(MyCivilDate, myPlace.nTimeZone)
                ' mySettingDate stays True around the index writes so the SelectedIndexChanged
                ' handlers do not take them as user picks. The Hebrew year index is the year minus
                ' 5751.
                mySettingDate = True
                cmbHyear.SelectedIndex = myHebDate.Year - 1 - 5750
                ' Month names are reloaded after the year because HebMonthsCount depends on it.
                ' The civil index is year + 3760 - 5750, e.g. 2008 gives 18.
                setHmonthNames(myHebDate.Year)
                cmbLyear.SelectedIndex = (MyCivilDate.Year + 3760) - 5750
                cmbLmonth.SelectedIndex = MyCivilDate.Month - 1

                cmbHmonth.SelectedIndex = myHebDate.Month - 1
                mySettingDate = False

            End If


            ' Runs on every set, even with the same day, so the selected cell is reframed and may
            ' take focus.
            SetFrame(GetPoint(MyCivilDate))

        End Set

    End Property


    ''' <summary>
    ''' Handler for the time picker's TimeChanged: keeps the selected day and replaces only Hours
    ''' with the span in hours, e.g. 1:30 becomes 1.5. Since the day is unchanged, conCivilDate only
    ''' updates hours and the frame; the event is then raised with Nothing as the type.
    ''' </summary>
    Public Sub Time_Changed_Sub(selTimeSpan As TimeSpan)


        Dim selCivilDate As Civil_Date = Me.conCivilDate


        selCivilDate.Hours = selTimeSpan.TotalHours


        Me.conCivilDate = selCivilDate  ' Change myCivilDate is set in LblHour and conHour in Select

        RaiseEvent CivilDate_Changed(conCivilDate, Nothing)

    End Sub


    Private Sub ucMonthlyCal_DragDrop(sender As Object, e As DragEventArgs) Handles MyBase.DragDrop


    End Sub

    Private Sub UcMonth_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub

    Private Sub UcMonth_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint


    End Sub

    ''' <summary>
    ''' Guarded by AfterNew here and by AfterLoad inside uc_SizeChanged.
    ''' </summary>
    Private Sub UcMonth_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged

        If AfterNew Then uc_SizeChanged()

    End Sub

    ''' <summary>
    ''' Lays out the header labels and the 42 cells for the current size and direction, then
    ''' reframes the selection, resizes the header font and resets the captions. Row height divides
    ''' the space below pnlDays by 6 when cell (0,5) is in the shown month and by 5 otherwise, which
    ''' puts a wholly out-of-month last row at the control's lower edge or past it.
    ''' </summary>
    Public Sub uc_SizeChanged()

        If Not AfterLoad Then Exit Sub

        pnlMonth.Height = cmbHmonth.Height

        Dim WidthTemp, HeightTemp, w, x, y As Short
        Dim lbl As Label, lblHiddenToParentPnl As Label
        Dim Top, Left As Int32
        ' Seven equal column widths from the width less 10 pixels; e.g. width 710 gives 100, and
        ' pnlRightMargin gets 710 - (700 - 6) = 16.
        Dim myWidth As Single = Int((Me.Width - 10) / 7)

        pnlRightMargin.Width = Me.Width - ((myWidth * 7) - 6)

        Dim FirstVisibleMonthRowIndex As Single = 0.66

        y = 5

        If Not DaysArr(0, 5).conOutOfMonth Then

            y = 6

        Else
            y = 5
        End If

        pnlDays.Height = CInt(Me.Height * 0.1)

        ' E.g. height 500 makes pnlDays 50 tall; with pnlDays.Top at 30, 500 - 80 = 420 over 6
        ' rows gives 70.
        Dim myHeight As Short = CShort(Int((Me.Height - (pnlDays.Top + pnlDays.Height)) / y))

        Dim FirstY As Short = 0

        pnlDays.BringToFront()

        For w = 0 To 6

            lbl = pnlDays.Controls("lbl" & (w + 1).ToString)

            With lbl

                .Top = 0

                .Width = myWidth
                .Height = pnlDays.Height
                Left = 0
                ' Columns step by myWidth - 1 so neighbouring borders overlap. Left to right
                ' places label w at (myWidth - 1) * w and right to left mirrors it to column 6 -
                ' w; with myWidth 100, label 0 sits at 0 or at 594.
                Select Case myRightToLeft
                    Case "LeftToRight"
                        Left = (myWidth - 1) * w + 1
                    Case Else
                        Left = (myWidth - 1) * (6 - w) + 1
                End Select

                .Left = FirstY + Left - 1
                .BringToFront()

            End With

        Next

        ' Spans from lbl7's left edge to lbl1's right edge, the full header width when lbl7 is
        ' leftmost, as in right-to-left layout.
        pnlMonth.Left = lbl7.Left
        pnlMonth.Width = lbl1.Right - lbl7.Left

        For WidthTemp = 0 To 6

            lblHiddenToParentPnl = pnlDays.Controls("lbl" & (WidthTemp + 1).ToString)

            For HeightTemp = 0 To 5

                DaysArr(WidthTemp, HeightTemp).Size = New Size(myWidth, myHeight)
                ' Each cell sits under its column's label, and rows also step by myHeight - 1 so
                ' horizontal borders overlap; row 0 starts one pixel above the bottom of pnlDays.
                DaysArr(WidthTemp, HeightTemp).Location = New Point(lblHiddenToParentPnl.Left, pnlDays.Top + pnlDays.Height + HeightTemp * (myHeight - 1) - 1)
                DaysArr(WidthTemp, HeightTemp).BorderStyle = Windows.Forms.BorderStyle.FixedSingle

                DaysArr(WidthTemp, HeightTemp).BringToFront()

            Next

        Next

        ' SetFrame can pull focus into txtBrowseKeys, so a resize can take focus when IsFocused is
        ' True and BrowseState is Browse_Key.
        SetFrame(GetPoint(MyCivilDate))
        SetMonthNameFontAndVisible()
        Dim shabat As Boolean = False
        SetWeeklyDaysCaptions(shabat)


        Refresh()

    End Sub

    ''' <summary>
    ''' Builds the 42 cells and hooks each one's ucOneDay_Click to CivilDate_Changed_Sub, then fills
    ''' the year and civil month lists and places the time picker. Each cell gets its own column and
    ''' row in conColRow, while every cell gets the same point (999, 999) in conMonthlyRowCol.
    ''' </summary>
    Public Sub New()


        InitializeComponent()


        Dim pointTemp As New Point(999, 999)

        Dim i, j As Short

        For i = 0 To 6

            For j = 0 To 5

                DaysArr(i, j) = New ucOneDay(2345604793847321)

                With DaysArr(i, j)

                    .conColRow = New Point(i, j)
                    .conMonthlyRowCol = pointTemp
                    .conIsMaxLetterSize = True
                    .conPeriod = Period_Month
                    .ShowPrivateEvents = False

                    AddHandler .ucOneDay_Click, AddressOf CivilDate_Changed_Sub

                    Me.Controls.Add(DaysArr(i, j))

                End With

            Next

        Next

        Dim x As Short

        ' 251 items per list for x from 5750 to 6000; civil item i reads 5750 + i - 3760, which is
        ' 1990 + i, the mapping cmbLyear uses both ways.
        For x = 5750 To 6000

            cmbHyear.Items.Add(Gim(x, False))
            cmbLyear.Items.Add((x - 3760).ToString)

        Next

        For x = 1 To 12

            ' Only the first three letters of each civil month name are listed, and index 0 is
            ' month 1.
            cmbLmonth.Items.Add(LmonthNameEng(x).Substring(0, 3))

        Next

        With ucTimePicker1

            .Top = rbnCivil.Top
            .Left = 5

            AddHandler .TimeChanged, AddressOf Time_Changed_Sub
            AddHandler .Enter, AddressOf cmb_GotFocus

            pnlCalendarType.Controls.Add(ucTimePicker1)

        End With

        AfterNew = True

    End Sub


    ''' <summary>
    ''' Refills cmbHmonth with one entry per month of the given Hebrew year, HebMonthsCount deciding
    ''' how many, so index + 1 is the month number. Language 1 uses HebMonthName and 0 or 2
    ''' HebMonthNameEng; any other value leaves the list empty. Clearing drops the selection, so
    ''' callers set SelectedIndex afterwards.
    ''' </summary>
    Public Sub setHmonthNames(ByVal Hyear As Short)

        cmbHmonth.Items.Clear()
        Dim chodesh As Short


        For chodesh = 1 To HebMonthsCount(Hyear)

            Select Case InterfaceLanguage
                Case 1
                    cmbHmonth.Items.Add(HebMonthName(Hyear, chodesh))

                Case 0, 2
                    cmbHmonth.Items.Add(HebMonthNameEng(Hyear, chodesh))


            End Select

        Next

    End Sub

    ''' <summary>
    ''' Handler for each cell's click: resets arrow-key browsing to Browse_Key, undoing a list's
    ''' focus, and forwards the clicked date and type unchanged; the grid moves only when the owner
    ''' sets conCivilDate.
    ''' </summary>
    Public Sub CivilDate_Changed_Sub(ByVal selCivildate As Civil_Date, ObjType As System.Type)

        BrowseState = Browse_Key

        RaiseEvent CivilDate_Changed(selCivildate, ObjType)

    End Sub

    ''' <summary>
    ''' Returns the (column, row) of the cell whose civil day, month and year equal MyCivilDate,
    ''' searching column by column. The 42 cells hold consecutive days, so a date appears at most
    ''' once. With no match the loops run out with w = 7 and h = 6, a point SetFrame matches to no
    ''' cell, so no frame shows.
    ''' </summary>
    Private Function GetPoint(ByVal selCivildate As Civil_Date) As Point

        Dim w, h As Short
        Dim myIntType As Short
        Dim myOneDay As ucOneDay

        For w = 0 To 6

            For h = 0 To 5

                myOneDay = DaysArr(w, h)
                Dim StrictEquals As Boolean = True

                StrictEquals = StrictEquals And (MyCivilDate.Day = myOneDay.conCivilDate.Day)
                StrictEquals = StrictEquals And (MyCivilDate.Month = myOneDay.conCivilDate.Month)
                StrictEquals = StrictEquals And (MyCivilDate.Year = myOneDay.conCivilDate.Year)

                If StrictEquals Then

                    ' GoTo leaves both loops with w and h still on the matching cell.
                    GoTo StopLoops

                End If

                myOneDay = Nothing

            Next

        Next

StopLoops:

        GetPoint = New Point(w, h)

    End Function

    ''' <summary>
    ''' Marks only the cell at SelPoint as selected and clears the rest, so a point outside 0-6 by
    ''' 0-5 clears them all. It first moves focus into txtBrowseKeys, so arrow keys reach
    ''' txtBrowseKeys_KeyDown, but only when IsFocused is True and BrowseState is Browse_Key; after
    ''' a list has focus the frame moves without taking focus back.
    ''' </summary>
    Public Sub SetFrame(ByVal SelPoint As Point)

        Dim w, h As Short, myOneDay As ucOneDay

        If IsFocused Then

            If BrowseState = Browse_Key Then

                txtBrowseKeys.Focus()

            End If

        End If


        For w = 0 To 6

            For h = 0 To 5

                myOneDay = DaysArr(w, h)
                myOneDay.conIsSelected = ((SelPoint.X = w) And (SelPoint.Y = h))
                myOneDay = Nothing

            Next

        Next
        Exit Sub


    End Sub


    Private Sub lbl1_Click(sender As Object, e As EventArgs) Handles MyBase.Click, lbl6.Click, lbl5.Click, lbl4.Click, lbl3.Click, lbl2.Click, lbl1.Click, lbl7.Click


    End Sub

    Private Sub lbl1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lbl1.MouseDoubleClick, lbl7.MouseDoubleClick


    End Sub

    Private Sub lblCivilMonth_MouseDoubleClick(sender As Object, e As MouseEventArgs)

    End Sub

    ''' <summary>
    ''' Turns arrow keys into a proposed date one day or one week from MyCivilDate and raises
    ''' CivilDate_Changed with it, without moving the grid itself. In right-to-left layout Left and
    ''' Right are mirrored, e.g. Left proposes the next day. Any other key raises the event with the
    ''' current date. In Browse_Cmb state nothing is raised, though the box still shows the key's
    ''' name.
    ''' </summary>
    Private Sub txtBrowseKeys_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBrowseKeys.KeyDown

        txtBrowseKeys.Text = e.KeyCode.ToString

        If BrowseState = Browse_Cmb Then Exit Sub

        Dim selCivilDate As Civil_Date, Direct As Short

        If conRightToLeft = "LeftToRight" Then

            Direct = 1

        Else

            Direct = -1

        End If

        selCivilDate = conCivilDate

        Select Case e.KeyCode
            Case Keys.Left
                selCivilDate = AddDaysToCivilDate(MyCivilDate, -1 * Direct)
            Case Keys.Right
                selCivilDate = AddDaysToCivilDate(MyCivilDate, 1 * Direct)
            Case Keys.Up
                selCivilDate = AddDaysToCivilDate(MyCivilDate, -7)
            Case Keys.Down
                selCivilDate = AddDaysToCivilDate(MyCivilDate, +7)

        End Select


        RaiseEvent CivilDate_Changed(selCivilDate, sender.GetType)

    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBrowseKeys.KeyPress

    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles txtBrowseKeys.TextChanged

    End Sub

    ''' <summary>
    ''' Each time the control becomes visible after construction it re-lays out and then rebuilds;
    ''' Refresh_Monthly_Sch ends with another layout pass that takes the row count from the rebuilt
    ''' cells.
    ''' </summary>
    Private Sub ucSelectDayOfMonth_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged

        If AfterNew And Me.Visible Then
            uc_SizeChanged()
            Refresh_Monthly_Sch()
        End If


    End Sub

    ''' <summary>
    ''' Stored and copied into all 42 cells; the grid is not rebuilt here.
    ''' </summary>
    Public Property conHebAndCivil As Boolean

        Get

            Return myHebAndCivil

        End Get

        Set(ByVal value As Boolean)

            myHebAndCivil = value

            Dim i, j As Short

            For i = 0 To 6

                For j = 0 To 5

                    DaysArr(i, j).conHebAndCivil = myHebAndCivil

                Next

            Next

        End Set

    End Property


    Private Sub cmbHyear_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHyear.SelectedIndexChanged

        ' The Focused check and mySettingDate limit this to user picks, so the index writes in
        ' conCivilDate are ignored. The other lists use the same guard.
        If sender.Focused And Not mySettingDate Then

            ' Diff keeps the old year so KeepSameHebMonth can map the month between years whose
            ' month counts can differ; the new year is index + 5751, the mapping
            ' conInterfaceLanguage writes.
            Dim Diff As Int16

            Diff = myHebDate.Year

            myHebDate.Year = cmbHyear.SelectedIndex + 5751

            myHebDate.Month = KeepSameHebMonth(Diff, myHebDate.Year, myHebDate.Month)

            ' Converted with the place's time zone, keeping myHebDate's day of month.
            Dim selCivilDate As Civil_Date = HebDateToCivilDate(myHebDate, myPlace.nTimeZone)

            RaiseEvent CivilDate_Changed(selCivilDate, sender.GetType)

        End If

    End Sub


    ''' <summary>
    ''' Only the year changes, as index - 3760 + 5750, i.e. index + 1990; e.g. index 18 gives 2008,
    ''' with month and day kept from MyCivilDate.
    ''' </summary>
    Private Sub cmbLyear_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLyear.SelectedIndexChanged

        If sender.Focused And Not mySettingDate Then

            Dim selCivilDate As Civil_Date = MyCivilDate
            selCivilDate.Year = CShort(cmbLyear.SelectedIndex - 3760 + 5750)

            RaiseEvent CivilDate_Changed(selCivilDate, sender.GetType)

        End If

    End Sub


    ''' <summary>
    ''' Month is index + 1, with day and year kept from MyCivilDate.
    ''' </summary>
    Private Sub cmbLmonth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLmonth.SelectedIndexChanged

        If sender.Focused And Not mySettingDate Then

            Dim selCivilDate As Civil_Date = MyCivilDate
            selCivilDate.Month = cmbLmonth.SelectedIndex + 1

            RaiseEvent CivilDate_Changed(selCivilDate, sender.GetType)

        End If

    End Sub

    ''' <summary>
    ''' Any list, and through the handler added in New the time picker's Enter, switches to
    ''' Browse_Cmb, so arrow keys act on the focused control and SetFrame stops taking focus until a
    ''' day click switches back.
    ''' </summary>
    Private Sub cmb_GotFocus(sender As Object, e As EventArgs) Handles cmbHmonth.GotFocus,
                                                                       cmbHyear.GotFocus,
                                                                       cmbLmonth.GotFocus,
                                                                       cmbLyear.GotFocus

        BrowseState = Browse_Cmb

    End Sub

    Private Sub cmb_KeyDown(sender As ComboBox, e As KeyEventArgs) Handles cmbHmonth.KeyDown,
                                                               cmbHyear.KeyDown,
                                                               cmbLmonth.KeyDown,
                                                               cmbLyear.KeyDown
        cmb_SetIndexByTextOnEnter(sender, e)

    End Sub

    ''' <summary>
    ''' On Enter, selects the first item whose text equals the typed text ignoring case, and a miss
    ''' leaves the selection as it was; the SelectedIndexChanged this raises acts because the list
    ''' has focus.
    ''' </summary>
    Private Sub cmb_SetIndexByTextOnEnter(ByRef Cmb As ComboBox, e As KeyEventArgs)

        With Cmb

            If e.KeyCode = Keys.Enter Then

                For I As Short = 0 To .Items.Count - 1

                    If .Text.ToLower = .Items(I).ToLower Then

                        .SelectedIndex = I

                        Exit Sub

                    End If

                Next

            End If

        End With

    End Sub

    Private Sub cmbHmonth_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbHmonth.KeyPress

    End Sub

    ''' <summary>
    ''' Month is index + 1 within myHebDate's year, as setHmonthNames filled the list; the day of
    ''' month stays.
    ''' </summary>
    Private Sub cmbHmonth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHmonth.SelectedIndexChanged

        If sender.Focused And Not mySettingDate Then

            myHebDate.Month = cmbHmonth.SelectedIndex + 1

            Dim selCivilDate As Civil_Date = HebDateToCivilDate(myHebDate, myPlace.nTimeZone)

            RaiseEvent CivilDate_Changed(selCivilDate, sender.GetType)

        End If

    End Sub

    ''' <summary>
    ''' Proposes the current local date with hours as the fractional time of day, e.g. 18:45 gives
    ''' 18.75; like the other inputs it only raises CivilDate_Changed.
    ''' </summary>
    Private Sub btnNow_Click(sender As Object, e As EventArgs) Handles btnNowLeft.Click, btnNowRight.Click

        Dim selCivilDate As Civil_Date

        With Now
            selCivilDate = CivilDate(.Year, .Month, .Day, .TimeOfDay.TotalHours)
        End With

        RaiseEvent CivilDate_Changed(selCivilDate, sender.GetType)

    End Sub

    Private Sub pnlMonth_VisibleChanged(sender As Object, e As EventArgs) Handles pnlMonth.VisibleChanged
        Dim x = pnlMonth.Visible
    End Sub


    ''' <summary>
    ''' Advances or refreshes the selected date once per tick and sets it through conCivilDate, so
    ''' the grid rebuilds only when the day changes, then raises CivilDate_Changed. When
    ''' pSettings.Is_Hide is True it first copies that value to frmMain.conIsHide.
    ''' </summary>
    Private Sub tmrCalendar_Tick(sender As Object, e As EventArgs) Handles tmrCalendar.Tick

        If pSettings.Is_Hide Then

            frmMain.conIsHide = pSettings.Is_Hide

        End If


        Dim selCivilDate As Civil_Date

        Select Case conState
            Case 1 ' State.Change
                ' State 1 adds one second, 1/3600 of an hour, per tick; once the sum would reach
                ' 23.99999999 the date rolls to the next day at hour 0, e.g. 23.9999 + 0.000278 =
                ' 24.0002 rolls over.
                If MyCivilDate.Hours + (1 / 3600) < 23.99999999 Then
                    selCivilDate = CivilDate(MyCivilDate.Year, MyCivilDate.Month, MyCivilDate.Day, MyCivilDate.Hours + (1 / 3600))
                Else
                    selCivilDate = AddDaysToCivilDate(MyCivilDate, 1)
                    selCivilDate.Hours = 0
                End If

            Case Else

                With Now
                    ' On a tick at an exact hour the cached time zone data is cleared, so later
                    ' conversions read the system's current zone settings.
                    If Now.Minute = 0 And Now.Second = 0 Then

                        TimeZoneInfo.ClearCachedData()

                    End If
                    selCivilDate = CivilDate(.Year, .Month, .Day, .TimeOfDay.TotalHours)
                End With

        End Select


        conCivilDate = selCivilDate

        RaiseEvent CivilDate_Changed(conCivilDate, sender.GetType)

    End Sub

    ''' <summary>
    ''' The Focused test limits this to user clicks, so the Checked writes in conCalendarType do not
    ''' re-enter it; the type is set before CalendarType_Changed is raised.
    ''' </summary>
    Private Sub rbnHebrw_CheckedChanged(sender As RadioButton, e As EventArgs) Handles rbnHebrw.CheckedChanged

        If sender.Checked Then

            If sender.Focused Then

                conCalendarType = "Hebrew"

                RaiseEvent CalendarType_Changed(conCalendarType)

            End If

        End If

    End Sub

    Private Sub rbnCivil_CheckedChanged(sender As RadioButton, e As EventArgs) Handles rbnCivil.CheckedChanged

        If sender.Checked Then

            If sender.Focused Then

                conCalendarType = "Civil"

                RaiseEvent CalendarType_Changed(conCalendarType)

            End If

        End If

    End Sub

    Private Sub rbnHebrw_CheckedChanged(sender As Object, e As EventArgs) Handles rbnHebrw.CheckedChanged

    End Sub

    Private Sub rbnCivil_CheckedChanged(sender As Object, e As EventArgs) Handles rbnCivil.CheckedChanged

    End Sub

    Private Sub ntfINewVersion_BalloonTipClicked(sender As Object, e As EventArgs) Handles ntfINewVersion.BalloonTipClicked

        Close_And_Download()

    End Sub

    Private Sub ntfINewVersion_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ntfINewVersion.MouseDoubleClick

        Close_And_Download()

    End Sub

    ''' <summary>
    ''' Asks in the interface language, using the second message for language 1 and the first for
    ''' any other value. On OK it opens the download page chosen by Prog_Kind, hides ntfINewVersion
    ''' and ends the whole process with End; a Prog_Kind outside the listed values opens nothing but
    ''' still ends it. An exception shows its message and the program keeps running.
    ''' </summary>
    Private Sub Close_And_Download()

        Dim msg As String() = New String(1) {}
        msg(0) = "Close the program and download an update"
        msg(1) = "סגור את התוכנה והורד עדכון מהאתר"

        Dim msgIndex As Integer = InterfaceLanguage
        If msgIndex > 1 Then msgIndex = 0

        If MsgBox(msg(msgIndex), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then

            Try


                Select Case Prog_Kind

                    Case "Alarm_Pub", "Alarm_Doe"

                        System.Diagnostics.Process.Start("http://www.update-site-one.example/Download.aspx")

                    Case "Alarm_IL"

                        System.Diagnostics.Process.Start("http://www.update-site-two.example/Download.aspx")

                    Case "Alarm_Puzzle"

                        System.Diagnostics.Process.Start("http://www.update-site-two.example/Download.aspx")

                End Select

                ntfINewVersion.Visible = False
                End

            Catch ex As Exception

                MsgBox(ex.Message)

            End Try

        End If

    End Sub

    Private Sub ucMonthlyCal_A_EnabledChanged(sender As Object, e As EventArgs) Handles Me.EnabledChanged

        If Not Me.Enabled Then

            ucTimePicker1.setFonts(Nothing)

        End If

    End Sub

    ''' <summary>
    ''' Starts and stops tmrCalendar directly without changing conState, so the tick handler keeps
    ''' its current mode when the timer runs again.
    ''' </summary>
    Private Sub chkTimer_CheckedChanged(sender As Object, e As EventArgs) Handles chkTimer.CheckedChanged

        With chkTimer

            Me.tmrCalendar.Enabled = .Checked

            If Not .Checked Then

                bsp.CloseClip()

            End If


        End With

        SetColorsChkTimers(Me.tmrCalendar.Enabled)


    End Sub

    ''' <summary>
    ''' False shows a red OFF and True, matched through IsTimerMove, a green ON; the text is always
    ''' white.
    ''' </summary>
    Private Sub SetColorsChkTimers(ByVal Enabled As Boolean)

        Dim IsTimerMove As Boolean = True
        With chkTimer

            Select Case Enabled
                Case False
                    .BackColor = Color.Red
                    .Text = "OFF"
                Case IsTimerMove
                    .BackColor = Color.Green
                    .Text = "ON"

            End Select

            .ForeColor = Color.White

        End With
    End Sub

End Class
