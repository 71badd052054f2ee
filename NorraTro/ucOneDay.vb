' A Windows Forms user control that shows one calendar day. Setting the civil date works out the
' Hebrew date, a day description, sunrise and sunset times and a holiday name, and painting places
' these texts in rectangles sized from the control's width and height. SetCaption fills the text
' fields and the holiday flag from myCivilDate, myPlace, myClock and InterfaceLanguage;
' conCivilDate, conClock and conInterfaceLanguage call it, and the Paint handler and conBitmap
' then hand those fields to PaintMe. PaintMe chooses a layout from conIsMaxLetterSize, conPeriod
' and conHebAndCivil, and DrawTextOnRectangle scales each text's font to fit its rectangle. Mouse
' clicks are raised again as events that carry the current civil date, and ConvertTextToDataTable
' separately turns tab-separated text into a DataTable.
Partial Public Class ucOneDay

    Public Event ucOneDay_Click(ByVal selCivilDate As CSS.Civil_Date, ByVal ObjType As System.Type)

    Public Event uc_DoubleClick(ByVal selCivilDate As CSS.Civil_Date)


    Public Property conDayNameProperties() As String
        Get
            Return myDayNameProStr
        End Get
        Set(ByVal value As String)
            myDayNameProStr = value
        End Set
    End Property

    Public Property conClock() As Byte
        Get
            Return myClock
        End Get
        Set(ByVal value As Byte)
            ' The new value feeds the summer-time choice in SetCaption: 2 asks AutoSummerTime to
            ' decide, and any other value is copied straight into myPlace.nSummer. The caption is
            ' rebuilt at once so the shown times match.
            myClock = value
            SetCaption()
            Me.Refresh()
        End Set
    End Property

    Public Property conHebAndCivil() As Boolean
        Get
            Return myHebAndCivil
        End Get
        Set(ByVal value As Boolean)
            myHebAndCivil = value
        End Set
    End Property

    Public Property conPlace() As CSS.PlaceProperties
        Get
            Return myPlace
        End Get
        Set(ByVal value As CSS.PlaceProperties)
            myPlace = value
        End Set
    End Property

    Public Property conShabat_Chag_BackColor() As Color
        Get
            Return myShabat_Chag_BackColor
        End Get
        Set(ByVal value As Color)
            myShabat_Chag_BackColor = value
        End Set
    End Property

    Public Property conShabat_Chag_ForeColor() As Color
        Get
            Return myShabat_Chag_ForeColor
        End Get
        Set(ByVal value As Color)
            myShabat_Chag_ForeColor = value
        End Set
    End Property

    ''' <summary>
    ''' When true, SetCaption adds a CRLF after a non-empty description, which leaves a blank line
    ''' below it in the description rectangle.
    ''' </summary>
    Public ShowPrivateEvents As Boolean = True

    Private sHebDay, sHebDate, sDescription As String

    ' /// AstroFunctions
    Dim sTimes, sTitle As String
    Dim bIsChagOrShabat As Boolean
    Dim FontSize As Single = 14
    Private Rectangles() As System.Drawing.RectangleF
    Private RectBrushs() As System.Drawing.Brush
    Private RctTollTip() As String
    Dim P As String = "٠١٢٣٤٥٦٧٨٩"
    Dim clcShabatName As Collection, CmbHmonth As Collection
    Dim InterfaceLanguage As Byte
    Dim MyColRow As Point
    Dim Password_Is_True As Boolean = True
    Dim Wd, NumWeeks As Short
    Dim NoEvents As Boolean = True
    Dim MyMonthlyColRow As Point

    Public dvDailyEvents As DataView

    Public SelIndex As Short


    ''' <summary>
    ''' Password_Is_True is true only when the passed number equals the fixed constant. myPlace is
    ''' set after InitializeComponent, replacing the instance created by the field initializer with
    ''' place number 0.
    ''' </summary>
    Sub New(ByVal PasswordNum As Long)
        ' This call is required by the Windows Form Designer.
        Password_Is_True = PasswordNum = 2345604793847321
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        myPlace = ModAstroFunction.PlaceDataByNumber(0)
    End Sub

    Private myCalendarType As String = "Hebrew"
    Public Property conCalendarType() As String
        Get
            Return myCalendarType
        End Get
        Set(ByVal value As String)
            myCalendarType = value
            ' A hidden control is not repainted here; it picks up the new type on its next paint.
            If Me.Visible = True Then
                Me.Refresh()
            End If
        End Set
    End Property


    Private myPeriod As String = Period_Week
    Public Property conPeriod() As String
        Get
            Return myPeriod
        End Get
        Set(ByVal value As String)
            myPeriod = value
        End Set
    End Property

    Public Property conMonthlyRowCol() As Point
        Get
            Return MyMonthlyColRow
        End Get
        Set(ByVal value As Point)
            MyMonthlyColRow = value
        End Set
    End Property

    Public Property conColRow() As Point
        Get
            Return MyColRow
        End Get
        Set(ByVal value As Point)
            MyColRow = value
        End Set
    End Property

    Dim myOutOfMonth As Boolean
    Public Property conOutOfMonth() As Boolean
        Get
            Return myOutOfMonth
        End Get
        Set(ByVal value As Boolean)
            myOutOfMonth = value
            ' Only the first row (ColRow.Y = 0) always stays visible. Any other row hides the
            ' control while it is out of month. A visible out-of-month cell is still painted with
            ' background and divider lines, but PaintMe exits before drawing text.
            If myOutOfMonth Then

            End If
            If ConColRow.Y > 0 Then
                Me.Visible = Not value
            Else
                Me.Visible = True
            End If
            Me.Refresh()
        End Set
    End Property


    Dim myIsMaxLetterSize As Boolean = False
    Public Property conIsMaxLetterSize() As Boolean
        Get
            Return myIsMaxLetterSize
        End Get
        Set(ByVal value As Boolean)
            myIsMaxLetterSize = value
        End Set
    End Property

    Dim myIsDrawDividerLines As Boolean
    Public Property conIsDrawDividerLines() As Boolean
        Get
            Return myIsDrawDividerLines
        End Get
        Set(ByVal value As Boolean)
            myIsDrawDividerLines = value
        End Set
    End Property

    Dim myIsSelected As Boolean
    Public Property conIsSelected() As Boolean
        Get
            Return myIsSelected
        End Get
        Set(ByVal value As Boolean)
            ' The value is compared first, so setting the same value again causes no visibility
            ' change and no repaint.
            If myIsSelected <> value Then
                myIsSelected = value
                r0.Visible = value
                r1.Visible = value
                c0.Visible = value
                c1.Visible = value
                Me.Refresh()
            End If
        End Set
    End Property

    Public Property conForeColor() As Color
        Get
            Return Me.ForeColor
        End Get
        Set(ByVal value As Color)
            Me.ForeColor = value
        End Set
    End Property

    Dim mySelColor As Color
    Public Property conSelColor() As Color
        Get
            Return mySelColor
        End Get
        Set(ByVal value As Color)
            mySelColor = value
        End Set
    End Property

    Public ReadOnly Property conBitmap() As Bitmap
        Get
            ' Renders the day into a new bitmap of the control's current size through the same
            ' PaintMe used for on-screen painting. The caller receives and owns the bitmap, while
            ' the Graphics object is disposed here.
            Dim Pic As New Bitmap(Me.Width, Me.Height)
            Dim grObj As System.Drawing.Graphics = Graphics.FromImage(Pic)
            PaintMe(grObj, Me.sHebDay, sDescription, bIsChagOrShabat)
            grObj.Dispose()
            Return Pic
        End Get
    End Property


    Const lEnglish As Byte = 0
    Const lHebrew As Byte = 1
    Const lRussian As Byte = 2
    Const lFrench As Byte = 3
    Const lSpanish As Byte = 4
    Const lYiddish As Byte = 5
    Const lPersian As Byte = 6

    Public WriteOnly Property conInterfaceLanguage() As Byte
        Set(ByVal Value As Byte)
            InterfaceLanguage = Value
            SetCaption()
            Me.Refresh()
        End Set
    End Property


    Public Property conFont() As Font
        Get
            Return Me.Font
        End Get
        Set(ByVal value As Font)
            Me.Font = value
        End Set
    End Property

    Dim myCivilDate As CSS.Civil_Date
    ''' <summary>
    ''' Changes only the hour of the stored date. Unlike conCivilDate, it does not recompute the
    ''' caption, holiday name or tooltip. SetTime does the same.
    ''' </summary>
    Public Sub SetHours(ByVal Hours As Double)
        myCivilDate.Hours = Hours
    End Sub
    Public Property conCivilDate() As CSS.Civil_Date
        Get
            Return myCivilDate
        End Get
        Set(ByVal value As CSS.Civil_Date)
            ' The order matters. SetCaption fills the texts first, then HolidayName is set.
            ' PaintMe uses HolidayName, not bIsChagOrShabat, to choose the holiday back and fore
            ' colours.
            myCivilDate = value
            Me.SetCaption()
            HolidayName = Get_Holiday_Name(value)
            Me.ToolTip1.SetToolTip(Me, HolidayName)
        End Set
    End Property

    Dim HolidayName As String
    Private Sub SetCaption()
        Dim JD As Double
        ' The Hebrew date and, further down, JD use the nSummer value that was stored before this
        ' call; nSummer is only updated from conClock later in this method.
        Dim HebDate As CSS.Hebrew_Date = CivilDateToHebrew_Date(myCivilDate, myPlace.nSummer + myPlace.nTimeZone)

        ' Only languages 1 and 0 are handled. For any other language, sHebDay keeps whatever value
        ' it had from the previous call.
        Select Case InterfaceLanguage
            Case 1
                sHebDay = Gim(HebDate.Day)
            Case 0
                sHebDay = HebDate.Day.ToString
        End Select

        sHebDate = Gim(HebDate.Day, True) & " " & HebMonthName(HebDate.Year, HebDate.Month) & " " & Gim(HebDate.Year, True)


        JD = CivilDateToJD(myCivilDate, myPlace.nSummer + myPlace.nTimeZone)
        Dim Day As Short = JdToDay(JD, myPlace.nSummer + myPlace.nTimeZone)
        ' A day index of 7 takes the weekly portion name and always counts as a special day. A
        ' short portion name (under 7 characters) gets the Hebrew word for "portion" in front.
        ' Other days take their name from HebDayName and count as special only when Chag returns
        ' the Hebrew word for holiday.
        If Day = 7 Then
            sDescription = Parasha(HebDate, IsChool(myPlace))
            If sDescription.Length < 7 Then
                sDescription = "פרשת " & sDescription
            End If
            bIsChagOrShabat = True
        Else
            sDescription = HebDayName(HebDate, Day, IsChool(myPlace), "אשכנז", conDayNameProperties)
            bIsChagOrShabat = Chag(HebDate.Year, HebDate.Month, HebDate.Day, IsChool(myPlace)) = "חג"
        End If

        If ShowPrivateEvents Then
            If sDescription.Trim <> "" Then
                sDescription = sDescription & vbCrLf
            End If
        End If

        ' -0.833 degrees is the usual sun altitude for rise and set. With ConsiderHeightOnSunset,
        ' a horizon dip of 0.0353·√height is subtracted; for example, height 100 gives √100 = 10,
        ' a dip of 0.353 and a horizon of -1.186. A negative height gives a negative dip, which
        ' raises the horizon instead.
        Dim Horizon As Single = -0.833

        If myPlace.ConsiderHeightOnSunset Then
            Dim Dip As Single = (Math.Sign(myPlace.iHeight) * 0.0353 * Math.Sqrt((Math.Sign(myPlace.iHeight) * myPlace.iHeight)))
            Horizon -= Dip
        End If

        Dim JD1, JD2 As Double
        Dim ClockTime1, ClockTime2 As String
        JD = CivilDateToJD(myCivilDate, myPlace.nSummer + myPlace.nTimeZone)
        ' The summer offset is chosen here and then used by both JdToTime calls below, so the
        ' clock times follow conClock even though JD was computed with the earlier offset.
        If conClock = 2 Then
            myPlace.nSummer = AutoSummerTime(JD, myPlace)
        Else
            myPlace.nSummer = conClock
        End If
        If myPlace.nSummer = 1 Then myPlace.nSummer = 1
        If myPlace.nSummer = 0 Then myPlace.nSummer = 0

        JD1 = Set_Rise_JD(JD, myPlace, "Sun", Horizon, "Rising")
        JD2 = Set_Rise_JD(JD, myPlace, "Sun", Horizon, "Setting")

        ClockTime1 = JdToTime(JD1, myPlace.nTimeZone + myPlace.nSummer, "H:mm")
        ClockTime2 = JdToTime(JD2, myPlace.nTimeZone + myPlace.nSummer, "H:mm")

        sTitle = "זריחה " & vbCrLf & "שקיעה "
        sTimes = ClockTime1 & vbCrLf & ClockTime2
        ' On day 6 a middle line is added: sunset minus Candle_Light_Time minutes, converted to
        ' days by dividing by 60 and 24. For example, 18 minutes gives 0.0125 days before JD2.
        If Day = 6 Then
            Dim SunSet As String = JdToTime(JD2 - myPlace.Candle_Light_Time / 60 / 24, myPlace.nTimeZone + myPlace.nSummer, "H:mm")
            sTitle = "זריחה " & vbCrLf & "הד״נ" & vbCrLf & "שקיעה "
            sTimes = ClockTime1 & vbCrLf & SunSet & vbCrLf & ClockTime2
        End If
        ' On day 7 the third line is a second setting time, computed for a sun altitude of -8.5
        ' degrees instead of the horizon above. sTitle and sTimes keep matching line counts so
        ' each label lines up with its time.
        If Day = 7 Then
            JD2 = Set_Rise_JD(JD, myPlace, "Sun", -8.5, "Setting")
            Dim SunSet As String = JdToTime(JD2, myPlace.nTimeZone + myPlace.nSummer, "H:mm")
            sTitle = "זריחה " & vbCrLf & "שקיעה " & vbCrLf & "מוצ״ש "
            sTimes = ClockTime1 & vbCrLf & ClockTime2 & vbCrLf & SunSet
        End If


    End Sub


    Public Sub SetTime(ByVal SelHours As Double)
        myCivilDate.Hours = SelHours
    End Sub


    ''' <summary>
    ''' Expected layout, separated by CRLF: row 0 is the table name (any "&lt;Table Name:&gt;" text
    ''' is removed), row 1 holds tab-separated column names, row 2 holds matching type names, and
    ''' data starts at row 3.
    ''' </summary>
    Public Function ConvertTextToDataTable(ByVal AllText As String) As DataTable
        Dim rtnTbl As New DataTable
        ' EachColName
        ' EachColType
        '  Seperate it to rows
        Dim Rows() As String = Split(AllText, vbCrLf)
        'Rows(0) = Table Name
        ' Rows(1) = Col Names
        ' Rows(2) = Col Types
        Dim ColNames() As String = Split(Rows(0), vbTab)
        Dim ColTypes() As String = Split(Rows(1), vbTab)

        If ColNames.Length = ColTypes.Length And 0 Then
            AllText = "<Table Name:> blablabla" & vbCrLf & AllText
            Rows = Split(AllText, vbCrLf)
        End If

        Dim TbleName As String = Rows(0).Replace("<Table Name:>", "")
        rtnTbl.TableName = TbleName
        Dim ColNames1() As String = Split(Rows(1), vbTab)
        Dim ColTypes1() As String = Split(Rows(2), vbTab)

        Dim i As Short, X As Short
        ' A name that equals the one right before it gets "A" appended. Only the immediately
        ' preceding name is compared: "Id","Id" becomes "Id","IdA", and a third "Id" after that is
        ' compared with "IdA" and stays "Id".
        For i = 0 To UBound(ColNames1)

            If i > 0 Then
                If ColNames1(i) = ColNames1(i - 1) Then
                    ColNames1(i) += "A"
                End If
            End If

            ' The type name is prefixed with "System.". For example, "Int32" resolves to
            ' System.Int32, while an unknown name such as "Text" makes Type.GetType return
            ' Nothing, and the column then falls back to String.
            Dim tttet As Type = Type.GetType("System.String")
            Try
                tttet = Type.GetType("System." & ColTypes1(i))

            Catch ex As System.Exception
                tttet = Type.GetType("System.String")
            End Try
            If tttet Is Nothing Then
                tttet = Type.GetType("System.String")

            End If
            rtnTbl.Columns.Add(ColNames1(i), tttet)
        Next

        For i = 3 To UBound(Rows)

            Dim EachCol() As String
            EachCol = Split(Rows(i), vbTab)
            ' Reading stops at the first row with fewer fields than there are columns. This
            ' includes the single-field empty line left by a trailing CRLF, and any rows after it
            ' are ignored.
            If UBound(EachCol) < UBound(ColNames1) Then
                Exit For
            End If
            Dim EachNew As DataRow = rtnTbl.NewRow
            For X = 0 To UBound(ColNames1)
                Dim tty As String = rtnTbl.Columns(X).DataType.ToString

                ' An empty field becomes False for Boolean columns and 0 for Int16 columns. For
                ' every other type nothing is assigned, so the new row keeps its default value for
                ' that column.
                If EachCol(X).ToString = "" Then


                    Select Case tty
                        Case "System.Boolean"
                            EachCol(X) = "False"
                            EachNew.Item(X) = CBool(EachCol(X))
                        Case "System.Int16"
                            EachCol(X) = "0"
                            EachNew.Item(X) = 0
                    End Select

                Else
                    ' "^^" marks an explicitly empty string and "$$" marks an embedded line break.
                    ' The text is stored as a string and the DataRow converts it to the column's
                    ' type.
                    If EachCol(X) = "^^" Then
                        EachCol(X) = ""
                    End If
                    EachCol(X) = EachCol(X).Replace("$$", vbCrLf)
                    EachNew.Item(X) = EachCol(X)
                End If


            Next
            rtnTbl.Rows.Add(EachNew)
        Next

        Return rtnTbl

    End Function


    Dim clrLine As Color = SystemColors.ControlDark

    Private myClock As Byte
    Private myDayNameProStr As String
    Dim myHebAndCivil As Boolean = True
    Dim myPlace As New CSS.PlaceProperties
    Private myShabat_Chag_BackColor As Drawing.Color
    Private myShabat_Chag_ForeColor As Drawing.Color
    Private Sub ucDayView_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

    End Sub

    Private Sub ucDayView_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        ' Both branches raise the same event, so the button does not change the result. Because
        ' the handler is for Me, sender.GetType gives this control's own type.
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right
                RaiseEvent ucOneDay_Click(conCivilDate, sender.GetType)
            Case Else
                RaiseEvent ucOneDay_Click(conCivilDate, sender.GetType)
        End Select
    End Sub

    Private Sub ucOneDay_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDoubleClick
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right
                RaiseEvent uc_DoubleClick(conCivilDate)
            Case Else
                RaiseEvent uc_DoubleClick(conCivilDate)
        End Select
    End Sub

    Private Sub ucDayView_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        PaintMe(e.Graphics, Me.sHebDay, sDescription, bIsChagOrShabat)
    End Sub

    Private Sub DrawTextOnRectangle(ByRef grObj As Drawing.Graphics, ByVal Rect As RectangleF, ByVal Txt As String, ByVal MinFontSize As Single, ByVal MaxFontSize As Single, ByVal FontName As String, ByVal Rtl As Boolean, ByVal Alignment As ContentAlignment, ByVal Bold As Boolean, ByVal SelForeColor As Color)

        Dim YPos As Single, XPos As Single
        Dim Fnt As Font
        Dim FontStyl As FontStyle
        If Bold Then FontStyl = FontStyle.Bold Else FontStyl = FontStyle.Regular

        Dim objSize As SizeF

        'Calculate optimal font size
        Dim NewFontSize As Single = MaxFontSize * Rect.Height / 60
        ' The font size scales with the rectangle: the height term assumes 60 px per MaxFontSize
        ' and the width term 120 px per 1.4·MaxFontSize, and the smaller one wins. For example,
        ' with max 30, height 30 and width 50, the height term gives 15 and the width term gives
        ' 17.5, so 15 is used, then clamped to Min..Max.
        Dim NewFontSize1 As Single = 1.4 * MaxFontSize * Rect.Width / 120
        If NewFontSize1 < NewFontSize Then NewFontSize = NewFontSize1

        'To avoid small font size makes huge letters
        NewFontSize = CheckMinMax(NewFontSize, MinFontSize, MaxFontSize)

        Fnt = New Font(FontName, NewFontSize, FontStyl)

        objSize = grObj.MeasureString(Txt, Fnt)
        Dim sf As New StringFormat

        If Rtl Then sf.FormatFlags = StringFormatFlags.DirectionRightToLeft


        Select Case Alignment
            Case System.Drawing.ContentAlignment.BottomLeft, System.Drawing.ContentAlignment.MiddleLeft, System.Drawing.ContentAlignment.TopLeft
                sf.Alignment = StringAlignment.Near
                ' The string is drawn from a point, not inside the rectangle. Far alignment ends
                ' the text at XPos. With DirectionRightToLeft set, Near also anchors the text at
                ' the right, which is why RTL right alignment uses Near.
                XPos = Rect.Left - objSize.Height / 4

            Case System.Drawing.ContentAlignment.BottomRight, System.Drawing.ContentAlignment.MiddleRight, System.Drawing.ContentAlignment.TopRight
                If Rtl Then
                    sf.Alignment = StringAlignment.Near
                Else
                    sf.Alignment = StringAlignment.Far
                End If
                XPos = Rect.Right - objSize.Height / 5

            Case System.Drawing.ContentAlignment.BottomCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.TopCenter
                sf.Alignment = StringAlignment.Center
                XPos = Rect.Left + Rect.Width / 2 - 1
        End Select

        Select Case Alignment
            Case System.Drawing.ContentAlignment.TopCenter, System.Drawing.ContentAlignment.TopLeft, System.Drawing.ContentAlignment.TopRight
                YPos = Rect.Top
            Case System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleRight, System.Drawing.ContentAlignment.MiddleLeft
                ' Vertical centring uses the measured height of the whole text, so text with
                ' several lines (such as sTitle or sTimes) is centred as a block.
                YPos = Rect.Top + (Rect.Height - objSize.Height) / 2
            Case System.Drawing.ContentAlignment.BottomCenter, System.Drawing.ContentAlignment.BottomRight, System.Drawing.ContentAlignment.BottomLeft
                YPos = Rect.Bottom - objSize.Height
        End Select

        ' Text whose final font size is 6 or smaller is not drawn at all, unless the control is in
        ' max-letter-size mode.
        If Fnt.Size > 6 Or myIsMaxLetterSize = True Then
            Using Br As New Drawing.SolidBrush(SelForeColor)
                grObj.DrawString(Txt, Fnt, Br, XPos, YPos, sf)
            End Using
        End If
        Fnt.Dispose()
        sf.Dispose()

    End Sub


    Private Function CheckMinMax(ByVal NewFontSize As Single, ByVal MinFontSize As Single, ByVal MaxFontSize As Single) As Single
        ' Clamps the size to the range MinFontSize..MaxFontSize; a value inside the range is
        ' returned unchanged.
        If NewFontSize > MaxFontSize Then
            Return MaxFontSize

        ElseIf NewFontSize < MinFontSize Then
            Return MinFontSize
        End If
        Return NewFontSize
    End Function

    Private Sub PaintMe(ByRef Gr As Drawing.Graphics, ByVal Hd As String, ByVal Description As String, ByVal IsChagOrShabat As Boolean)

        Try

            c0.Width = 1
            c1.Width = 1
            r0.Height = 1
            r1.Height = 1

            Dim h As Single = Me.Height
            Dim w As Single = Me.Width

            Dim i As Single = 0

            Dim Rect, RectHebrewDate, RectParasha, RectDayName, RectZmanim, RectMazalot As RectangleF
            Dim ForeC As Color
            ' The week layout runs left to right from i with widths of 7%, 7%, 5%, 5% and 64%, and
            ' the day name is placed separately at 90%. For w = 500 this gives 0-35 civil day,
            ' 35-70 Hebrew date, 70-95 times, 95-120 titles, 120-440 description, and the day name
            ' from 450.
            If myIsMaxLetterSize = False Then

                Select Case myPeriod
                    Case Period_Week

                        Rect = New RectangleF(i, h * 0, w * 0.07, h * 1)
                        i += Rect.Width
                        RectHebrewDate = New RectangleF(i, h * 0, w * 0.07, h * 1)
                        i += RectHebrewDate.Width
                        RectZmanim = New RectangleF(i, h * 0, w * 0.05, h * 1)
                        i += RectZmanim.Width + w * 0
                        RectMazalot = New RectangleF(i, h * 0, w * 0.05, h * 1)
                        i += RectMazalot.Width
                        RectParasha = New RectangleF(i, h * 0, w * 0.64, h * 1)
                        i += RectParasha.Width
                        RectDayName = New RectangleF(w * 0.9, h * 0.05, w * 0.08, h * 1)

                End Select


            Else
                ' In max-letter-size mode the civil and Hebrew dates share the width half and
                ' half. Otherwise both rectangles cover the whole control, and conCalendarType
                ' decides which one is drawn.
                If myHebAndCivil Then
                    Rect = New RectangleF(w * 0, h * 0, w * 0.5, h * 1)
                    RectHebrewDate = New RectangleF(w * 0.5, h * 0, w * 0.5, h * 1)
                Else
                    Rect = New RectangleF(w * 0, h * 0, w * 1, h * 1)
                    RectHebrewDate = New RectangleF(w * 0, h * 0, w * 1, h * 1)

                End If

            End If


            Dim sCivilDay As String = Me.myCivilDate.Day.ToString.Trim
            ' The weekday used for the Hebrew day name is computed with nTimeZone only, without
            ' the summer offset used in SetCaption.
            Dim WeekDayIndex As Short = CivilDateToDay(myCivilDate, myPlace.nTimeZone)
            Dim sDayNameHeb As String = WeekDayNameLang(WeekDayIndex, 1) & " "
            Dim sDayNameEng As String = WeekDayNameLang(WeekDayIndex, 0).Substring(0, 3) & " "

            Dim IsJewish As Boolean = pSettings.Is_Jewish

            ' A non-empty HolidayName (from conCivilDate) switches the whole cell to the holiday
            ' back and fore colours. Clearing first wipes whatever was painted before.
            Dim ShabatChag As Boolean = HolidayName <> ""
            Select Case ShabatChag
                Case True
                    Gr.Clear(conShabat_Chag_BackColor)
                    ForeC = conShabat_Chag_ForeColor

                Case False
                    Gr.Clear(Me.BackColor)
                    ForeC = Me.ForeColor
            End Select

            ' The divider lines come before the out-of-month check, so hidden-text cells still
            ' show them at the left edges of the Hebrew-date, times and day-name rectangles.
            If conIsDrawDividerLines Then
                i = RectHebrewDate.X
                Dim Pn As New Pen(Drawing.Color.FromArgb(205, 212, 218))
                Gr.DrawLine(Pn, i, 0, i, h)
                i = RectZmanim.X
                Gr.DrawLine(Pn, i, 0, i, h)


                i = RectDayName.X
                Gr.DrawLine(Pn, i, 0, i, h)
                Pn.Dispose()
            End If


            If conOutOfMonth Then Exit Sub
            If myIsMaxLetterSize = False Then

                Select Case myPeriod
                    Case Period_Month
                        DrawTextOnRectangle(Gr, Rect, sCivilDay, 3, 5, Me.Font.Name, False, ContentAlignment.TopLeft, False, ForeC)
                        DrawTextOnRectangle(Gr, RectHebrewDate, Hd, 3, 5, Me.Font.Name, True, ContentAlignment.TopRight, False, ForeC)
                        ' The sunrise and sunset titles and times are drawn only when
                        ' pSettings.Is_Jewish is set. The description and the dates are drawn
                        ' either way.
                        If IsJewish Then
                            DrawTextOnRectangle(Gr, RectMazalot, sTitle, 3, 25, "Tahoma", False, ContentAlignment.TopRight, False, ForeC)
                            DrawTextOnRectangle(Gr, RectZmanim, sTimes, 3, 25, "Tahoma", False, ContentAlignment.TopRight, False, ForeC)

                        End If


                        DrawTextOnRectangle(Gr, RectParasha, Description, 3, 25, Me.Font.Name, False, ContentAlignment.MiddleRight, False, ForeC)
                    Case Period_Week

                        DrawTextOnRectangle(Gr, Rect, sCivilDay, 3, 30, "Tahoma", False, ContentAlignment.MiddleCenter, False, ForeC)
                        DrawTextOnRectangle(Gr, RectHebrewDate, Hd, 3, 30, "Tahoma", True, ContentAlignment.MiddleCenter, False, ForeC)

                        If IsJewish Then
                            DrawTextOnRectangle(Gr, RectMazalot, sTitle, 3, 17, "Tahoma", False, ContentAlignment.MiddleRight, False, ForeC)
                            DrawTextOnRectangle(Gr, RectZmanim, sTimes, 3, 17, "Tahoma", False, ContentAlignment.MiddleRight, False, ForeC)

                        End If


                        DrawTextOnRectangle(Gr, RectParasha, Description, 3, 15, Me.Font.Name, False, ContentAlignment.MiddleRight, False, ForeC)
                        DrawTextOnRectangle(Gr, RectDayName, sDayNameHeb, 3, 22, Me.Font.Name, True, ContentAlignment.MiddleRight, False, ForeC)
                End Select
            Else
                If myHebAndCivil = True Then

                    DrawTextOnRectangle(Gr, Rect, sCivilDay, 3, 25, "Tahoma", False, ContentAlignment.MiddleCenter, False, ForeC)
                    DrawTextOnRectangle(Gr, RectHebrewDate, Hd, 3, 25, "Tahoma", True, ContentAlignment.MiddleCenter, False, ForeC)
                Else
                    ' Only "Civil" and "Hebrew" draw a date. The holiday name is always drawn at
                    ' the bottom right of the full-width rectangle, with a minimum size of 6, so
                    ' under the size-6 cut-off it appears only because this branch runs in
                    ' max-letter-size mode.
                    Select Case myCalendarType
                        Case "Civil"
                            DrawTextOnRectangle(Gr, Rect, sCivilDay, 3, 20, "Tahoma", False, ContentAlignment.TopCenter, False, ForeC)
                        Case "Hebrew"
                            DrawTextOnRectangle(Gr, RectHebrewDate, Hd, 3, 22, "Tahoma", True, ContentAlignment.TopCenter, False, ForeC)
                    End Select
                    DrawTextOnRectangle(Gr, Rect, HolidayName, 6, 14, "Tahoma", False, ContentAlignment.BottomRight, False, ForeC)
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub


    Private Sub ucDayView_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Refresh forces a full repaint, so the rectangles and font sizes are recomputed from the
        ' new width and height.
        Me.Refresh()
    End Sub
End Class
