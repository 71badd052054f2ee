Imports System.IO
Imports System.Net

Public Module modClientStatusRequest

    ''' <summary>
    ''' Column names that every clients table receives, in this order; AddColumnsToClientsTable
    ''' walks this array, so a name added here becomes a String column of every table built by
    ''' CreateNewTable.
    ''' </summary>
    Private allColumns() As String = {cn_Contact_Name, cn_Phone_Num, cn_client_city, cn_client_name, cn_client_Serial_Code, cn_client_Email, cn_Comments, cn_client_ID, cn_Installer_Name, cn_local_ID, cn_status, cn_installation_date_ymd, cn_expiration_date_ymd, cn_expiration_date, cn_Service_Right_ymd, cn_Service_Right, cn_EnableDryContact}


    Public Sub SaveClientListTable(ByVal filename As String)
    End Sub


    ''' <summary>
    ''' The returned table is named NewName, has one String column for each name in allColumns, and
    ''' has no rows.
    ''' </summary>
    Public Function CreateNewTable(NewName As String) As DataTable
        Dim dt As New DataTable()
        With dt
            .TableName = NewName
        End With

        AddColumnsToClientsTable(dt)

        Return dt
    End Function


    ''' <summary>
    ''' A name that already exists is left untouched, so a second call for the same column changes
    ''' nothing; only a newly added column gets DefaultValue written into the rows that already
    ''' exist.
    ''' </summary>
    Friend Sub AddColumnToTable(ByRef Dt As DataTable, ByVal NewColumnName As String, ByVal NewType As Type, ByVal DefaultValue As Object)
        Dim i As Int16

        If Not Dt.Columns.Contains(NewColumnName) Then
            Dt.Columns.Add(NewColumnName, NewType)
            ' Backfills existing rows; a table fresh from CreateNewTable has none, so this loop
            ' does not run there.
            For i = 0 To Dt.Rows.Count - 1
                Dt.Rows(i).Item(NewColumnName) = DefaultValue

            Next
        End If
    End Sub

    Public Sub AddColumnsToClientsTable(ByRef DT As DataTable)
        Dim i As Int16


        For i = 0 To allColumns.Length - 1
            AddColumnToTable(DT, allColumns(i), GetType(String), "")
        Next

    End Sub

    ''' <summary>
    ''' Splits on "-" and reads the year as two digits after 2000. With Order "ymd", "24-03-15"
    ''' gives 15 March 2024; any other Order, including the default "dmy", reads "15-3-24" as the
    ''' same date. On any failure (fewer than three parts, a non-numeric part, an impossible date)
    ''' it returns 9 Sep 2999 instead of throwing.
    ''' </summary>
    Friend Function ConvertStrToDate(ByVal str As String, Optional Order As String = "dmy") As Date
        Dim s() As String
        Dim d As Date
        Try
            s = str.Split("-"c)
            Select Case Order
                Case "ymd"

                    d = New Date(2000 + CInt(s(0)), CInt(s(1)), CInt(s(2)))
                    Return d
            End Select

            d = New Date(2000 + CInt(s(2)), CInt(s(1)), CInt(s(0)))
            Return d

        Catch ex As Exception
            d = New Date(2999, 9, 9)
            Return d
        End Try
    End Function

    ''' <summary>
    ''' Counterpart of ConvertStrToDate. With "ymd" every part is padded to two digits, so 15 Mar
    ''' 2024 gives "24-03-15". Otherwise the parts are unpadded day-month-year, giving "15-3-24";
    ''' both forms parse back to the same date.
    ''' </summary>
    Friend Function ConvertDateToStr(ByVal selDate As Date, Optional Order As String = "dmy") As String
        Select Case Order
            Case "ymd"
                Return Format(selDate.Year - 2000, "00") & "-" & _
                         Format(selDate.Month, "00") & "-" & _
                         Format(selDate.Day, "00")

        End Select
        Return selDate.Day.ToString() & "-" & _
               selDate.Month.ToString() & "-" & _
               (selDate.Year - 2000).ToString()
    End Function

    ''' <summary>
    ''' Text fields are blanked, and the dates are taken from the current clock: installation is
    ''' today, expiration and service right are one year ahead. Expiration is written in both the
    ''' dmy and ymd columns, so the two agree. The flags are the string "True" because every column
    ''' is typed String.
    ''' </summary>
    Public Sub SetDefaultEvent(ByRef EventRowView As DataRowView)
        With EventRowView
            .Item(cn_Contact_Name) = ""
            .Item(cn_Phone_Num) = ""
            .Item(cn_client_city) = ""
            .Item(cn_client_name) = ""
            .Item(cn_client_Serial_Code) = ""
            .Item(cn_client_Email) = ""
            .Item(cn_Comments) = ""
            .Item(cn_client_ID) = ""
            .Item(cn_Installer_Name) = ""
            .Item(cn_local_ID) = ""
            .Item(cn_status) = ""


            .Item(cn_expiration_date) = ConvertDateToStr(Now.AddYears(1))
            .Item(cn_installation_date_ymd) = ConvertDateToStr(Now, "ymd")
            .Item(cn_expiration_date_ymd) = ConvertDateToStr(Now.AddYears(1), "ymd")
            .Item(cn_Service_Right_ymd) = ConvertDateToStr(Now.AddYears(1), "ymd")
            .Item(cn_Service_Right) = "True"
            .Item(cn_EnableDryContact) = "True"

        End With
    End Sub


    ''' <summary>
    ''' Scans every row of dvClientList and returns the largest number found in ColName, or -1 when
    ''' the view has no rows. Val reads leading digits, so "000012" counts as 12 and a non-numeric
    ''' cell counts as 0.
    ''' </summary>
    Public Function MaxID(ByVal ColName As String) As Int16
        Dim i As Int16, dr As DataRowView, iId As Int16
        MaxID = -1


        For i = 0 To dvClientList.Count - 1
            dr = dvClientList(i)
            iId = Val(dr.Item(ColName).ToString)
            If iId > MaxID Then MaxID = iId
        Next i

    End Function

    ''' <summary>
    ''' Pads to six digits, so 42 gives "000042"; Format rounds a fractional id to a whole number,
    ''' so 42.6 gives "000043".
    ''' </summary>
    Public Function Id_Format_INT(ByVal id As Single) As String
        Return Format(id, "000000")
    End Function

    ''' <summary>
    ''' FileMode.Create truncates any existing file, so the file ends up holding only Str plus a
    ''' line break, written in StreamWriter's default UTF-8. If the write fails and ShowMsgBox is
    ''' set, the user can choose to retry; otherwise the error is dropped.
    ''' </summary>
    Friend Sub SaveUnicodeTextFile(ByVal FileName As String,
                                   ByVal Str As String)
        Dim fs As FileStream
        Dim sw As StreamWriter


        Do
            Try

                fs = New FileStream(FileName, FileMode.Create, FileAccess.Write)
                sw = New StreamWriter(fs)
                sw.WriteLine(Str)
                sw.Close()
                fs.Close()
                sw = Nothing
                fs = Nothing

            Catch ex As Exception


                If ShowMsgBox Then
                    ' Answering Yes restarts the loop body and tries the write again.
                    If MsgBox(ex.Message & vbCrLf & "SaveUnicodeTextFile" & vbCrLf & FileName & vbCrLf & "Try again?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Continue Do

                End If


            End Try
            ' Reached after a successful write or a declined retry, so the loop runs only once
            ' unless the user asks to try again.
            Exit Do
        Loop

    End Sub


    ''' <summary>
    ''' WebRequest.GetResponse throws on network errors and HTTP error statuses, so any failure
    ''' returns "". A caller cannot tell a failure apart from an empty body.
    ''' </summary>
    Public Function GetTextFromUrl(ByVal URL As String) As String
        Dim req As WebRequest
        Dim res As WebResponse
        Dim text As StreamReader
        Dim str As Stream
        Try

            req = HttpWebRequest.Create(URL)
            res = req.GetResponse()
            str = res.GetResponseStream()
            text = New StreamReader(str)

            GetTextFromUrl = text.ReadToEnd()
            res.Close()

        Catch ex As Exception

            Return ""

        End Try


    End Function 'GetTextFromUrl

    ''' <summary>
    ''' Expects an optional "name&lt;&lt;Table Name&gt;&gt;" prefix, then lines split by sNewLine.
    ''' The first line holds tab-separated headers and each later line holds tab-separated cells; a
    ''' cell of "^^" means empty and "$$" stands for a line break. A column whose every cell is
    ''' "true" or "false" in any case becomes Boolean; all others are String.
    ''' </summary>
    Friend Function ConvertStringToDataTable_WithoutTab(ByVal AllText As String) As DataTable

        Dim DT As DataTable, dtTemp As DataTable

        Dim col As Int16, row As Int16
        Dim Line() As String, Columns() As String, LineData() As String
        Dim bRes As Boolean
        Dim drNew As DataRow
        Dim iCol As Int16, iRow As Int16
        Dim arr() As String
        Dim c As Int32


        ' Empty text gives Nothing, not an empty table.
        If AllText.ToString = "" Then Return Nothing

        DT = New DataTable

        ' Only exactly one marker counts. With none, or with two or more, the whole text, markers
        ' included, is parsed as rows and the table name stays empty.
        Line = Split(AllText, "<<Table Name>>")
        If Line.Length = 2 Then
            DT.TableName = Line(0)
            AllText = Line(1)
        End If


        Line = Split(AllText, sNewLine)
        If Line.Length = 0 Then Return Nothing


        Columns = Split(Line(0), sTab)

        For col = 0 To UBound(Columns)
            If col > 0 Then
                ' arr refers to the same array as Columns, so appending "A" renames Columns(col)
                ' itself. Headers "Name", "Name" therefore become "Name", "NameA". Only a name
                ' equal to the one just before it is renamed.
                If Columns(col) = Columns(col - 1) Then
                    arr = Columns
                    c = col
                    arr(c) &= "A"


                End If
            End If


            DT.Columns.Add(Columns(col), GetType(String))
        Next

        For row = 1 To UBound(Line)
            LineData = Split(Line(row), sTab)

            ' A line with fewer cells than headers ends parsing, which stops at a trailing empty
            ' line; any rows after a short line are dropped too. Cells beyond the header count are
            ' ignored.
            If UBound(LineData) < UBound(Columns) Then Exit For

            drNew = DT.NewRow

            For col = 0 To Columns.Length - 1


                ' For example "a$$b" becomes "a", a CRLF, then "b".
                If LineData(col) = "^^" Then LineData(col) = ""
                LineData(col) = LineData(col).Replace("$$", vbCrLf)

                drNew(col) = LineData(col)
            Next

            DT.Rows.Add(drNew)

        Next


        dtTemp = New DataTable

        bRes = True
        For iCol = 0 To DT.Columns.Count - 1

            dtTemp.Columns.Add(DT.Columns(iCol).ColumnName)

            bRes = True
            For iRow = 0 To DT.Rows.Count - 1

                With DT.Rows(iRow)

                    ' bRes is combined across all rows, so a single cell that is not true/false
                    ' keeps the column as String.
                    bRes = bRes And (.Item(iCol).ToString.ToLower = "true" Or
                           .Item(iCol).ToString.ToLower = "false")

                End With


            Next

            ' With no rows every column stays String. DataType is set while dtTemp has no rows,
            ' because a DataColumn does not allow the type to change once it holds data.
            If bRes And DT.Rows.Count > 0 Then
                dtTemp.Columns(iCol).DataType = GetType(Boolean)
            Else
                dtTemp.Columns(iCol).DataType = GetType(String)
            End If

        Next

        ' The empty rows are added first and then filled column by column. A string such as "True"
        ' assigned to a Boolean column is converted by the DataTable.
        For iRow = 0 To DT.Rows.Count - 1

            dtTemp.Rows.Add()
        Next

        For iCol = 0 To DT.Columns.Count - 1

            For iRow = 0 To DT.Rows.Count - 1

                With DT.Rows(iRow)
                    dtTemp.Rows(iRow)(iCol) = .Item(iCol).ToString
                End With

            Next


        Next

        dtTemp.TableName = DT.TableName
        Return dtTemp

    End Function


    ''' <summary>
    ''' StreamReader detects a byte-order mark and otherwise reads UTF-8. On failure it returns ""
    ''' unless the user chooses to retry.
    ''' </summary>
    Private Function OpenUnicodeTextFile(ByVal FileName As String) As String
        Dim fs As FileStream
        Dim sr As StreamReader
        Dim s As String = ""
        Do
            Try
                fs = New FileStream(FileName, FileMode.OpenOrCreate, FileAccess.Read)
                sr = New StreamReader(fs)
                Dim S1 As String = sr.ReadToEnd()
                fs.Close()


                sr.Close()
                sr = Nothing
                fs = Nothing

                s = S1

            Catch ex As Exception

                If ShowMsgBox Then
                    If MsgBox(ex.Message & vbCrLf & FileName & vbCrLf & "Try again?", MsgBoxStyle.YesNo) = _
                        MsgBoxResult.Yes Then
                        Continue Do
                    Else
                        Exit Do
                    End If
                Else
                    Exit Do

                End If


            End Try
            Exit Do
        Loop


        Return s
    End Function

    ''' <summary>
    ''' myMainPath and LocalFilename are joined with no separator added. A missing file shows a
    ''' message, sets the shared dtClientList and dvClientList to Nothing, and returns "".
    ''' </summary>
    Friend Function ReadLocalFile(ByVal LocalFilename As String) As String

        Dim fn As String

        fn = myMainPath & LocalFilename


        Dim fileExists As Boolean = My.Computer.FileSystem.FileExists(fn)

        If fileExists Then
            Return OpenUnicodeTextFile(myMainPath & LocalFilename)
        End If

        MsgBox(LocalFilename & vbCrLf & "File not found")
        dtClientList = Nothing
        dvClientList = Nothing
        Return ""

    End Function


    ''' <summary>
    ''' Each UTF-16 code below &amp;H7D00 is shifted by the key entry at the same position, with the
    ''' key reused cyclically; codes at or above &amp;H7D00 pass through unchanged. Inv True
    ''' subtracts, undoing Inv False with the same key. With key {1,2}, "AB" becomes codes 66 and
    ''' 68, "BD", and Inv restores "AB".
    ''' </summary>
    Public Function ENECRYPTION(ByVal str As String, ByVal Key() As Int32, ByVal Inv As Boolean) As String
        Dim res As String
        Dim curr As String
        Dim i As Int32, j As Int32
        Dim ik As Int32
        j = -1
        res = ""
        curr = ""
        Try
            For i = 0 To str.Length - 1

                j += 1
                If j > Key.Length - 1 Then
                    j = 0
                End If


                ik = AscW(str.Chars(i))
                If ik < &H7D00 Then
                    If Inv Then
                        ik -= Key(j)
                    Else
                        ik += Key(j)
                    End If
                Else
                    ik = ik

                End If

                curr &= ChrW(ik)


                ' Moves the text into res in chunks of 257 characters. If anything throws (for
                ' example ChrW on an out-of-range code), only the chunks already moved are
                ' returned.
                If curr.Length > 256 Then
                    res &= curr
                    curr = ""
                End If
            Next

            res &= curr

        Catch ex As Exception

            ex = ex
        End Try

        Return res
    End Function

    ''' <summary>
    ''' Ranks a status for comparison: Status_Forever gives 10, Status_Time_Limited gives 9,
    ''' anything else gives 8.
    ''' </summary>
    Friend Function GetNumericValue(ByVal Status As String)
        Select Case Status
            Case Status_Forever
                Return 10
            Case Status_Time_Limited
                Return 9
            Case Else
                Return 8
        End Select

    End Function

    ''' <summary>
    ''' A tick is 100 ns, so 864,000,000,000 ticks make 1 day. The Double result is rounded to even
    ''' when converted to Int32, so 12 hours (0.5) gives 0 and 36 hours (1.5) gives 2.
    ''' </summary>
    Public Function TicksToDays(ByVal Ticks As Int64) As Int32
        Return Ticks / 10 ^ 7 / 24 / 3600
    End Function

    Public Function TicksToSeconds(ByVal Ticks As Int64) As Int64
        Return Ticks / 10 ^ 7
    End Function

    ''' <summary>
    ''' 600,000,000 ticks make 1 minute; like TicksToDays, the result is rounded, not truncated.
    ''' </summary>
    Public Function TicksToMintues(ByVal Ticks As Int64) As Int64
        Return Ticks / 10 ^ 7 / 60
    End Function

End Module
