''' <summary>
''' Converts between strings and times, dates, Hebrew letter numerals, hex code points and word
''' groups. Most functions stand alone. Gim, Gim_0_to_99 and Gim100_to_900 read the letters from
''' HebLetters, Meot and MeotGeresh, while ArcGim and ArcGimNoElef add up LetterValue results to
''' parse numerals back. LongTo3Advance uses LongTo3 twice to split a phrase into three fields.
''' HexToUnicode undoes UnicodeToHex and also undoes part of the remapping done by AnsiToUnicode.
''' Numeric text is parsed with Val, so a part that is not a number becomes 0 instead of raising an
''' error.
''' </summary>
Module StringsFunctions

    ''' <summary>
    ''' Holds the 22 letters in value order. Through 1-based Mid, positions 1–9 are units, 10–18 are
    ''' tens and 19–22 are 100–400, which matches the v table in Gim. Gim_0_to_99 indexes it from 0
    ''' as characters.
    ''' </summary>
    Const HebLetters = "אבגדהוזחטיכלמנסעפצקרשת"
    ''' <summary>
    ''' Indexed by the hundreds digit 0–9. Values 500–900 are written as tav plus the remaining
    ''' hundred. MeotGeresh holds the same entries with gershayim placed before the last letter.
    ''' </summary>
    Private Meot() As String = {"", "ק", "ר", "ש", "ת", "תק", "תר", "תש", "תת", "תתק"}
    Private MeotGeresh() As String = {"", "ק", "ר", "ש", "ת", "ת״ק", "ת״ר", "ת״ש", "ת״ת", "תת״ק"}
    Public sLanguage() As String = {"English", "Hebrew", "Russian", "French", "Spanish", "Yiddish", "Persian"}

    Function TimeToString(ByVal DateTime As DateTime) As String
        ' Parts are not zero-padded, so 09:05:07 becomes "9:5:7". StringToTime reads it back
        ' because Val ignores padding.
        Return DateTime.Hour.ToString + ":" + DateTime.Minute.ToString + ":" + DateTime.Second.ToString
    End Function

    Function StringToTime(ByVal Str As String) As DateTime
        ' The date is fixed at 2000-01-01, so only the time matters. Input without a colon gives
        ' midnight, and otherwise three parts are read.
        Dim A() As String = Split(Str, ":")
        If A.Length = 1 Then
            Return New DateTime(2000, 1, 1, 0, 0, 0)
        Else
            Return New DateTime(2000, 1, 1, Val(A(0)), Val(A(1)), Val(A(2)))
        End If

    End Function

    Function StringToTimeSpan(ByVal Str As String) As TimeSpan
        ' The text is lower-cased so that "AM"/"PM" also match. PM adds 12 to the hour: "1:30 pm"
        ' gives A = {"1","30"} and TimeSpan(13,30,0), and "12 pm" becomes 0+12 = 12:00.
        Str = Str.ToLower
        Dim AmPm As Boolean = Str.Contains("am") Or Str.Contains("pm")
        Str = Str.Replace("am", "").Trim
        Dim Pm As Int16 = 0
        If Str.Contains("pm") Then
            Pm = 12
            Str = Str.Replace("pm", "").Trim
        End If
        Dim A() As String = Split(Str, ":")
        ' With "am" or "pm" the hour 12 counts as 0, so "12 am" is 00:00 and "12 pm" is 12:00.
        If AmPm And Val(A(0)) = 12 Then A(0) = "0"

        ' The number of colon parts decides which fields are filled. More than three parts gives
        ' zero.
        Select Case A.Length - 1
            Case 0
                Return New TimeSpan(Val(A(0)) + Pm, 0, 0)
            Case 1
                Return New TimeSpan(Val(A(0)) + Pm, Val(A(1)), 0)
            Case 2
                Return New TimeSpan(Val(A(0)) + Pm, Val(A(1)), Val(A(2)))
            Case Else
                Return New TimeSpan(0, 0, 0)
        End Select

    End Function


    Function ConvertStrToDate(ByVal str As String) As DateTime

        ' Expects "d-m-yy" with a year after 2000, so "5-3-21" gives 2021-03-05. Any other part
        ' count gives 2000-01-01, and CInt raises an error on a part that is not a number.
        Dim st() As String = str.Split("-")
        If st.Length = 3 Then
            Return New DateTime((2000 + CInt(st(2))), CInt(st(1)), CInt(st(0)))
        Else
            Return New DateTime(2000, 1, 1)
        End If
    End Function

    Function ConvertDateToStr(ByVal selDate As DateTime) As String
        ' Inverse of ConvertStrToDate: 2021-03-05 gives "5-3-21". A year before 2000 gives a
        ' negative year part.
        Return selDate.Day.ToString + "-" + selDate.Month.ToString + "-" + (selDate.Year - 2000).ToString
    End Function

    Public Function ParsiNumbers(ByVal I As Int16) As String

        Dim EngNumber As String = "٠١٢٣٤٥٦٧٨٩"

        Dim SNum As String = ""
        Dim SNum1 As String = ""
        Dim ParsiNum As String = ""

        Dim K As Int16

        ' Str puts a leading space before a non-negative number, and Trim removes it. Each digit d
        ' then selects character d+1 of the digit string, so 42 takes the 5th and then the 3rd.
        SNum = Trim(Str(I))

        For K = 1 To Len(SNum)
            SNum1 = Mid(SNum, K, 1)
            ParsiNum = ParsiNum + Mid(EngNumber, Val(SNum1) + 1, 1)
        Next K

        ParsiNumbers = ParsiNum
    End Function


    Public Function DeleteLastEnter(ByVal Str As String)

        If Str = "" Then Return Str
        With Str
            ' Only one trailing CR LF pair is removed, and a lone LF stays.
            If .Length >= 2 AndAlso .Substring(.Length - 2, 2) = vbCrLf Then Return .Substring(0, .Length - 2)
        End With
        Return Str.ToString

    End Function

    Public Function LastDirectory(ByVal FileName As String) As String
        Dim I As Int16 = 1
        Dim J As Int16 = 1
        Do
            J = InStr(I, FileName, "\")
            If J = 0 Then Exit Do
            I = J + 1
        Loop

        Return Mid(FileName, I)

    End Function


    Public Function HexToUnicode(ByRef H As String) As String
        Dim S As String
        Dim I As Int16
        Dim C As Int16
        Dim UHex As String = ""
        ' Reads four hex digits per character, which is the layout UnicodeToHex writes. Characters
        ' left over beyond a multiple of four are ignored.
        For I = 0 To Len(H) - 4 Step 4
            S = "&H" & Mid(H, I + 1, 4)
            C = Val(S)
            '                                                         This hack is better than nothing!
            If C = 1524 Then C = 34
            ' These lines send 1524 and 1523 back to the codes AnsiToUnicode maps them from. Code
            ' 94, which AnsiToUnicode also maps to 1524, comes back as 34.
            If C = 1523 Then C = 39
            If C = 94 Then C = 34
            UHex = UHex & ChrW(C)
        Next I

        Return UHex
    End Function

    Public Function UnicodeToHex(ByRef t As String) As String
        Dim u As String
        Dim Hex As String
        Dim S As String = ""
        Dim I As Int16

        For I = 1 To Len(t)
            Hex = Mid(t, I, 1)
            u = Microsoft.VisualBasic.Hex(AscW(Hex))
            ' Pads with spaces rather than zeros to width 4, so "A" gives "  41".
            u = Space(4 - Len(u)) + u
            S = S & u
        Next I

        Return S
    End Function

    Public Function EnglishLettersToNumeric(ByVal EnglishLetters As String) As String
        Dim AscTime As Int16
        Dim AscTimeStr As String
        Dim i As Int16
        Dim Msg As String = ""

        For i = 1 To Len(EnglishLetters)

            AscTimeStr = Mid(EnglishLetters, i, 1)
            AscTime = Asc(AscTimeStr)
            ' Each character's code is written as " 00" and the pieces are joined, so "AB" gives
            ' "65 66". A code of 100 or more takes three digits.
            Msg = Msg & Format(AscTime, " 00")
        Next i

        Return Msg.Trim
    End Function

    Function IsValidEmail(ByVal strIn As String) As Boolean
        ' Matches either a quoted local part or a run of characters with no two dots in a row that
        ' ends in a letter or digit. The domain must be a bracketed dotted IPv4 address or labels
        ' ending in a 2–6 letter top-level part.
        Return System.Text.RegularExpressions.Regex.IsMatch(strIn, "^(?(" & Chr(34) & ")(" & Chr(34) & ".+?" & Chr(34) & "@)|(([0-9a-zA-Z]((\.(?!\.))|[-!#\$%&'\*\+/=\?\^`\{\}\|~\w])*)(?<=[0-9a-zA-Z])@))(?(\[)(\[(\d{1,3}\.){3}\d{1,3}\])|(([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,6}))$")
    End Function

    Public Sub LongTo3Advance(ByVal LongString As String, ByRef c As String, ByRef b As String, ByRef a As String)

        Dim l3, l2, l1 As String
        Dim C1, B1, A1 As String
        l3 = "" : l2 = "" : l1 = "" : C1 = "" : B1 = "" : A1 = ""

        ' LongTo3's outputs come back as first word (l3), second word with its trailing space (l1)
        ' and the rest (l2). When the rest has a space it is split again. For example, "A B C D"
        ' gives a="A B ", b="C", c="D", and "A B C D E" gives a="A B ", b="C D ", c="E".
        LongTo3(LongString, l2, l1, l3)
        If InStr(l2, " ") > 0 Then
            LongTo3(l2, A1, C1, B1)
        Else
            A1 = "" : C1 = "" : B1 = ""
        End If
        If B1 = "" Then
            a = l3
            b = l1
            c = l2
        Else
            If C1 = "" Then
                a = l3 + " " + l1
                b = l2
                c = B1
            Else
                If A1 = "" Then
                    a = l3 + " " + l1
                    b = B1
                    c = C1
                Else
                    a = l3 + " " + l1
                    b = B1 + " " + C1
                    c = A1
                End If
            End If
        End If
    End Sub

    Public Sub LongTo3(ByRef LongString As String, ByRef c As String, ByRef b As String, ByRef a As String)
        ' LongString is ByRef, so the caller's variable is trimmed and collapsed as well. Eleven
        ' passes of replacing double spaces flatten long runs of spaces, but tabs are left as they
        ' are.
        LongString = Trim(LongString)
        Dim i As Int16 = 0
        Dim a1, b1 As Int16
        For i = 0 To 10
            LongString = Replace(LongString, "  ", " ")
        Next
        ' With empty input no output is assigned, so the outputs keep the caller's values. One
        ' word sets only a, and two words set only a and b.
        If LongString = "" Then Exit Sub
        a1 = InStr(1, LongString, " ")
        If a1 = 0 Then
            a = LongString : Exit Sub
        End If
        a = Mid(LongString, 1, a1 - 1)
        b1 = a1
        b1 = InStr(b1 + 1, LongString, " ")
        If b1 = 0 Then
            b = Mid(LongString, a1 + 1, Len(LongString) - a1) : Exit Sub
        End If
        ' The length b1-a1 runs through the second space, so b keeps a trailing space: "A B C D"
        ' gives b="B ".
        b = Mid(LongString, a1 + 1, b1 - a1)
        c = Mid(LongString, b1 + 1, Len(LongString) - b1)
    End Sub

    Function ArcGim(ByVal GimStr As String) As Int16
        ' The test only fails when there is no geresh at all. In that case a message may be shown
        ' and 0 is returned.
        If GimStr.Substring(0, 1) <> "׳" And InStr(GimStr, "׳", CompareMethod.Binary) = 0 Then
            If ShowMsgBox Then MsgBox("ArcGim לא חושב")
        Else
            ' The part before the geresh is worth 1000 times its letter, and the letters after it
            ' are added: "ה׳תשפ" is 5*1000+400+300+80 = 5780. Gershayim is a different character
            ' and adds 0.
            Dim Str() As String = Split(GimStr, "׳")
            Dim I As Int16
            ArcGim = LetterValue(Str(0)) * 1000
            Dim X As Int16
            For X = 0 To Str(1).Length - 1 Step 1
                ArcGim += LetterValue(Str(1).Substring(X, 1))
            Next
        End If
    End Function
    Function ArcGimNoElef(ByVal GimStr As String) As Int16
        Dim I As Int16 = 0
        Dim X As Int16
        ' No thousands part is handled. Geresh and gershayim add 0, so "תשפ״ד" gives 784.
        For X = 0 To GimStr.Length - 1 Step 1
            I = I + LetterValue(GimStr(X))
        Next
        ArcGimNoElef = I
    End Function

    Function LetterValue(ByVal Letter As String) As Int16
        ' Any string that is not one of these single letters, including a longer one, gives 0.
        Select Case Letter
            Case ""
                LetterValue = 0
            Case "א"
                LetterValue = 1
            Case "ב"
                LetterValue = 2
            Case "ג"
                LetterValue = 3
            Case "ד"
                LetterValue = 4
            Case "ה"
                LetterValue = 5
            Case "ו"
                LetterValue = 6
            Case "ז"
                LetterValue = 7
            Case "ח"
                LetterValue = 8
            Case "ט"
                LetterValue = 9
            Case "י"
                LetterValue = 10
            Case "כ"
                LetterValue = 20
            Case "ל"
                LetterValue = 30
            Case "מ"
                LetterValue = 40
            Case "נ"
                LetterValue = 50
            Case "ס"
                LetterValue = 60
            Case "ע"
                LetterValue = 70
            Case "פ"
                LetterValue = 80
            Case "צ"
                LetterValue = 90
            Case "ק"
                LetterValue = 100
            Case "ר"
                LetterValue = 200
            Case "ש"
                LetterValue = 300
            Case "ת"
                LetterValue = 400
            Case Else
                LetterValue = 0
        End Select
    End Function

    Function Binary(ByVal Num As Int16) As String

        ' Each octal digit expands to three bits, so the result length is a multiple of 3 with
        ' leading zeros: 10 gives "12" and then "001010".
        Dim TheOct As String = Oct(Num)

        Binary = ""
        Dim TheChar As String
        Dim I As Int16
        For I = 0 To TheOct.Length - 1 Step 1
            TheChar = TheOct.Substring(I, 1)
            Select Case TheChar
                Case "0"
                    Binary += "000"
                Case "1"
                    Binary += "001"
                Case "2"
                    Binary += "010"
                Case "3"
                    Binary += "011"
                Case "4"
                    Binary += "100"
                Case "5"
                    Binary += "101"
                Case "6"
                    Binary += "110"
                Case "7"
                    Binary += "111"
            End Select
        Next
    End Function

    Function Gim(ByVal Number As Int16, Optional ByVal WithGeresh As Boolean = True) As String

        Dim v(22) As String
        Dim g1 As String = ""
        Dim i, x, temp, zbad, elef As Int16
        x = Number

        ' Negative numbers are converted by absolute value and get a trailing "-".
        If x > 9999 Then Return "####"
        If x = 0 Then Return "לפני הבריאה"
        If x < 0 Then
            zbad = -1 : x = Math.Abs(x)
        End If

        For i = 1 To 9
            v(i) = i
        Next i
        For i = 1 To 9
            v(i + 9) = i * 10
        Next i
        For i = 1 To 4
            v(i + 18) = i * 100
        Next i

        ' The thousands digit picks a unit letter. With a geresh, 5784 starts "ה׳".
        elef = Int(x / 1000)
        If elef >= 1 Then g1 = Mid(HebLetters, elef, 1)
        If WithGeresh And g1.Length > 0 Then g1 += "׳"

        temp = x Mod 1000
        ' For whole thousands, 1000 gives " אלף" in place of the letter, and 2000 or more appends
        ' " אלפים".
        If temp = 0 Then
            If elef = 1 Then g1 = " אלף"
            If elef > 1 Then g1 = g1 + " אלפים"
            If zbad = -1 Then g1 = g1 + "-"
            Return g1
        End If

        If temp >= 400 Then
            g1 = g1 + "ת"
            temp = temp - 400
        End If

        ' The units, tens and hundreds are taken in one descending pass. A second tav comes only
        ' from the step above, so 800 gives "תת". For 5784 the remaining 384 adds ש, פ and ד.
        For i = 22 To 0 Step -1
            x = v(i)
            If i = 0 Then Exit For
            If temp >= x Then
                g1 += Mid(HebLetters, i, 1)
                temp = temp - x
            End If
        Next i

        ' A numeral ending in יה or יו is rewritten as טו or טז.
        If Len(g1) > 1 Then
            If Mid(g1, Len(g1), 1) = "ה" And Mid(g1, Len(g1) - 1, 1) = "י" Then g1 = Left(g1, Len(g1) - 2) + "טו"
            If Mid(g1, Len(g1), 1) = "ו" And Mid(g1, Len(g1) - 1, 1) = "י" Then g1 = Left(g1, Len(g1) - 2) + "טז"
        End If

        If WithGeresh Then
            i = InStr(g1, "׳")
            ' When two or more characters follow the geresh (or there is none), gershayim goes
            ' before the last letter: "ה׳תשפד" becomes "ה׳תשפ״ד" and "טו" becomes "ט״ו". A single
            ' letter gets a geresh.
            If Len(g1) - i >= 2 Then g1 = Left(g1, Len(g1) - 1) + "״" + Right(g1, 1)
            If Len(g1) = 1 Then g1 += "׳"
        End If
        If zbad = -1 Then g1 = g1 + "-"
        Return g1

    End Function

    Public Function Gim100_to_900(ByVal N As Int16, ByVal WithGeresh As Boolean) As String

        If WithGeresh = True Then
            ' Expects a multiple of 100 from 0 to 900, so N/100 is the table index.
            Gim100_to_900 = MeotGeresh(N / 100)
        Else
            Gim100_to_900 = Meot(N / 100)
        End If
    End Function

    Public Function Gim_0_to_99(ByVal N As Byte, ByVal WithGeresh As Boolean) As String
        'convert a number between 1 to 99 into hebrew spelling
        Dim Em As Byte
        Dim des As Byte

        Dim Gim As String

        If N > 99 Then MsgBox("N=" + N.ToString)

        Gim = ""
        ' Em is the tens digit and des the units digit. For 15 and 16 the tens is written as ט and
        ' des rises by one, giving טו/טז. HebLetters(Em+8) is 0-based, so Em=2 gives the letter
        ' for 20.
        Em = Int(N / 10)
        des = N - (Em * 10)

        Select Case Em
            Case 0
                Gim = ""
            Case 1
                If des = 5 Or des = 6 Then
                    Gim = "ט"
                    des = des + 1
                Else
                    Gim = "י"
                End If
            Case Else
                Gim = HebLetters(Em + 8)
        End Select


        Select Case des
            Case 0

            Case Else
                If Em > 0 Then
                    ' Gershayim goes between the tens and units only when both are present: 42
                    ' gives "מ״ב".
                    If WithGeresh Then Gim += "״"
                End If
                Gim = Gim + HebLetters(des - 1)
        End Select

        Gim_0_to_99 = Gim

    End Function

    Public Function TimeString_To_Hours(ByVal MyTimeString As String) As Single
        'return the fraction of a day for a Character string like "hh:mm:ss"
        Dim tt() As String = Split(MyTimeString, ":")

        TimeString_To_Hours = 0
        Dim i As Int16
        For i = 0 To UBound(tt)
            ' Part i is divided by 24·60^i. For example, "6:30" gives 6/24 + 30/1440 ≈ 0.2708.
            TimeString_To_Hours = TimeString_To_Hours + Val(tt(i)) / 24 / (60 ^ (i))
        Next

    End Function

    Public Function AnsiToUnicode(ByRef a As String) As String
        Dim u As String
        Dim A4 As String
        Dim s As String
        Dim i As Int16
        Dim Len As Integer
        Dim Asc As Int16
        u = ""
        Len = Strings.Len(a)
        For i = 1 To Len
            A4 = Mid(a, i, 1)
            Asc = AscW(A4)
            ' Only characters below 256 are re-read with Strings.Asc, which uses the ANSI code
            ' page, and then remapped. Codes 224–250 move up by 1264 to 1488–1514, and all other
            ' characters pass through unchanged.
            If Asc < 256 Then
                Dim AscA As Int16
                Asc = Strings.Asc(A4)
                Select Case Asc
                    Case 224 To 250
                        Asc = Asc + 1264
                    Case 39
                        Asc = 1523
                    Case 34, 94
                        Asc = 1524
                    Case 58
                        Asc = 1475
                    Case Else
                        Asc = Asc
                End Select
            End If
            u = u & ChrW(Asc)
        Next i
        Return u
    End Function

End Module
