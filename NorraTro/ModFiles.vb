' Reads and writes DataTables as tab-delimited Unicode text, and handles the file work around it:
' existence checks, file dialogs, copying into a chosen folder, renaming, HTTP and FTP downloads,
' and Excel import through OLE DB. The text layouts share one shape: an optional "<Table
' Name:>name" line, a tab-separated header line, a tab-separated line of .NET type names, then one
' line per row, with line breaks inside cells written as "$$". The _Old writer and reader leave
' out the name line, write empty cells as "^^" and pass dates through StringsFunctions. The _New
' pair and the unsuffixed ConvertDataTableToString/ConvertTextToDataTable pair carry the name
' line. Saving goes through SaveUnicodeTextFile and loading through OpenUnicodeTextFile, and both
' offer a retry prompt when ShowMsgBox is set.
Imports System.IO

Public Module ModFiles
    Dim P As String = "٠١٢٣٤٥٦٧٨٩"
    ''' <summary>
    ''' Returns Nothing when the workbook is missing. Otherwise it reads a whole sheet through the
    ''' Jet OLE DB provider; IMEX=1 asks the driver to read mixed-type columns as text.
    ''' </summary>
    Function GetDataTableFromExcelFile(ByVal Filename As String, ByVal TableName As String) As DataTable
        '******************************************
        If Not FileExist(Filename) Then Return Nothing

        Dim spreadSheetConString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Filename & ";Extended Properties='Excel 8.0;IMEX=1'"
        Dim ssCon As New System.Data.OleDb.OleDbConnection(spreadSheetConString)
        ' Closing brackets are stripped from the sheet name so it cannot end the bracketed
        ' identifier early. For example, "Sheet1$]" becomes "Sheet1$".
        Dim DA As New System.Data.OleDb.OleDbDataAdapter("select * from [" & Replace(TableName, "]", "") & "]", ssCon)
        Dim DT As New DataTable
        ' Fill opens the connection itself because it is closed, and closes it again afterwards.
        DA.Fill(DT)
        Return DT
    End Function
    ''' <summary>
    ''' Returns the response body as text, or "" on any exception, so a failed request and an empty
    ''' page look the same to the caller.
    ''' </summary>
    Friend Function Get_String_From_Url(ByVal URL_address As String) As String
        '*************************************************************************
        Try
            Dim ReceivingBuffer As String = ""
            ' The Using block disposes the client even though the method returns from inside it.
            Using Client As New Net.WebClient()
                Return Client.DownloadString(URL_address)
            End Using
        Catch ee As Exception
            ee = ee
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Shows a save dialog filtered to one extension. It returns the chosen path only when that
    ''' path contains InitialDirectory; otherwise it beeps, names DirName in an error box and
    ''' returns "". A cancelled dialog also returns "".
    ''' </summary>
    Friend Function GetFilenameForSaveAs(ByVal FileName As String, ByVal Filter As String, ByVal InitialDirectory As String, ByVal SaveFileDialog1 As SaveFileDialog, ByVal DirName As String) As String
        '************************************************************************************************************
        With SaveFileDialog1
            .InitialDirectory = InitialDirectory
            ' The filter text serves both as the label and as the pattern. For example, Filter
            ' "txt" gives "txt Files (*.txt)|*.txt".
            .Filter = Filter & " Files (*." & Filter & ")|*." & Filter
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The containment test is a plain substring match on the two path strings, not a
                ' resolved-folder comparison.
                If Not (.FileName.Contains(.InitialDirectory)) Then
                    Beep()
                    MsgBox("אתה מחוייב לשמור בספריה" & vbCrLf & "Main Path \ " & DirName, MsgBoxStyle.Critical)
                    Return ""
                End If
                Return .FileName
            End If
        End With
        Return ""
    End Function

    ''' <summary>
    ''' Lets the user pick a file, copies it into InitialDirectory and returns only its bare name. A
    ''' file chosen from elsewhere is accepted only when the user answers Yes to Msg, which is shown
    ''' right-to-left; No, Cancel and a cancelled dialog all return "".
    ''' </summary>
    Friend Function SelectFileName(ByVal FileName As String, ByVal Filter As String, ByVal InitialDirectory As String, ByVal OpenFileDialog1 As System.Windows.Forms.OpenFileDialog, ByVal Msg As String) As String
        '***********************************************************************************************************************************************************************************
        With OpenFileDialog1
            .InitialDirectory = InitialDirectory
            .FileName = FileName.Replace(.InitialDirectory, "")
            .Filter = Filter & " Files (*." & Filter & ")|*." & Filter
            .InitialDirectory = InitialDirectory
            ' This overrides the trimmed name set just above, so the dialog opens with FileName as
            ' it was passed in.
            .FileName = FileName

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                If Not (.FileName.Contains(.InitialDirectory)) Then
                    If Not (MsgBox(Msg, MsgBoxStyle.YesNoCancel Or MsgBoxStyle.MsgBoxRtlReading) = MsgBoxResult.Yes) Then
                        Return ""
                    End If
                End If
                ' Copying makes the returned bare name resolvable against InitialDirectory.
                ' CopyFileToSelectDir returns at once when the file already sits at that exact
                ' path, and asks before overwriting another file of the same name.
                CopyFileToSelectDir(.FileName, .InitialDirectory)
                Dim FF As New FileInfo(.FileName)
                ' FileInfo.Name drops the folder. For example, "C:\Main\x.txt" returns "x.txt".
                Return FF.Name
            End If
        End With
        Return ""
    End Function
    ''' <summary>
    ''' Exchanges the values of fields 0 through FieldsCount-1 between the two rows by calling Swap
    ''' on each pair. A FieldsCount greater than the column count makes the row indexer throw.
    ''' </summary>
    Public Sub SwapDataTableRows(ByRef Dr1 As DataRow, ByRef Dr2 As DataRow, ByVal FieldsCount As Short)
        '**************************************************************************************************
        Dim j As Short
        Dim FieldsOnRow As Short
        FieldsOnRow = FieldsCount - 1
        For j = 0 To FieldsOnRow
            Swap(Dr1(j), Dr2(j))

        Next j

    End Sub

    ''' <summary>
    ''' Builds a string grid with one more row than the table. Row 0 holds the column names, and
    ''' table row i goes to grid row i+1; for example, 2 rows by 3 columns give a 3-by-3 grid.
    ''' DBNull cells become "" through ToString.
    ''' </summary>
    Public Function convertDataTableToDataArray(ByVal DT As DataTable) As String(,)
        '***********************************************************************
        Dim ArrDT(DT.Rows.Count, DT.Columns.Count - 1) As String
        Dim i, k As Integer
        For i = 0 To DT.Columns.Count - 1
            ' Line breaks in column names become spaces so that each header stays on one visual
            ' line.
            ArrDT(0, i) = DT.Columns(i).ColumnName.ToString.Replace(vbCrLf, " ")
        Next i
        For i = 0 To DT.Rows.Count - 1
            For k = 0 To DT.Columns.Count - 1
                ArrDT(i + 1, k) = DT.Rows(i)(k).ToString
            Next k
        Next i
        Return ArrDT

    End Function
    ''' <summary>
    ''' Renames an existing file so that spaces in its name, but not in its folder path, become
    ''' underscores, and returns the resulting full path. A missing file, or a name without spaces,
    ''' returns the input unchanged.
    ''' </summary>
    Public Function ReplaceSpaceWith_(ByVal FileName As String) As String
        '*****************************************************************
        Dim FF As New FileInfo(FileName)
        If Not FF.Exists Then
            Return FileName
        End If
        Dim Path As String = FF.DirectoryName
        Dim N As String = FF.Name
        Dim ModFileName As String = FileName
        Try
            If N.Contains(" ") Then
                ' For example, "C:\a b\my file.txt" becomes "C:\a b\my_file.txt". ModFileName is
                ' set before the rename, so this path is returned even when the rename throws and
                ' only the message appears.
                ModFileName = Path & "\" & N.Replace(" ", "_")
                My.Computer.FileSystem.RenameFile(FileName, N.Replace(" ", "_"))
            End If
        Catch ex As Exception
            MsgBox("ReplaceSpaceWith_ " & vbCrLf & ex.Message)
        End Try
        Return ModFileName
    End Function

    Public Function ConvertStringToDataTable_Old(ByVal AllText As String) As DataTable
        '****************************************************************************
        If AllText.ToString = "" Then Return Nothing
        Dim DT As New DataTable
        Dim k As Short
        Dim i As Short

        ' SaveUnicodeTextFile ends the file with CRLF, so the last element is an empty line. With
        ' two or more columns that line splits into one field and ends the row loop at the length
        ' check.
        Dim t() As String = Strings.Split(AllText, vbCrLf)
        If t.Length = 1 Then
            Return Nothing
        End If
        Dim Headers() As String = Strings.Split(t(0), vbTab)
        Dim ColumnsType() As String = Strings.Split(t(1), vbTab)
        For i = 0 To UBound(Headers)
            If i > 0 Then
                ' Only adjacent duplicate headers are renamed, by appending "A"; for example,
                ' "Qty","Qty" becomes "Qty","QtyA". A duplicate that is not adjacent still reaches
                ' Columns.Add, which throws on a repeated name.
                If Headers(i) = Headers(i - 1) Then
                    Headers(i) += "A"
                End If
            End If
            Dim Dot_Net_Type As Type = Type.GetType("System.String")
            Try
                ' The names are the short Type.Name values the writers emit, so "Int32" maps to
                ' System.Int32. An unknown name gives Nothing, and a type line shorter than the
                ' headers throws on the index; both fall back to String.
                Dot_Net_Type = Type.GetType("System." & ColumnsType(i))
            Catch ex As Exception
                Dot_Net_Type = Type.GetType("System.String")
            End Try
            If Dot_Net_Type Is Nothing Then Dot_Net_Type = Type.GetType("System.String")
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

            DT.Columns.Add(Headers(i), Dot_Net_Type)

        Next
        For i = 2 To UBound(t)

            Dim w() As String = Strings.Split(t(i), vbTab)
            ' A line with fewer fields than headers stops parsing altogether rather than skipping
            ' that line. Fields beyond the header count are ignored.
            If UBound(w) < UBound(Headers) Then
                Exit For
            End If
            Dim dr As DataRow
            dr = DT.NewRow
            Dim ColumnType As String
            For k = 0 To Headers.Length - 1
                ColumnType = DT.Columns(k).DataType.ToString
                ' The Old writer's empty-value mark, "^^", in a column that is not text is read as
                ' an empty cell.
                If w(k) = "^^" AndAlso ColumnType <> "System.String" Then
                    w(k) = ""
                End If
                ' In an empty cell, Boolean columns get False and Int16 columns get 0. Every other
                ' type keeps the value NewRow gave it.
                If w(k).ToString = "" Then

                    Select Case ColumnType
                        Case "System.Boolean"
                            w(k) = "False"
                            dr(k) = CBool(w(k))
                        Case "System.Int16"
                            w(k) = "0"
                            dr(k) = 0
                    End Select
                Else
                    ' Dates go through ConvertStrToDate, which matches the ConvertDateToStr call
                    ' in ConvertDataTableToString_Old.
                    If DT.Columns(k).DataType Is GetType(DateTime) Then
                        dr(k) = Global.NorraTro.StringsFunctions.ConvertStrToDate(w(k))

                    Else
                        ' Any "^^" that is still here belongs to a String column, because marks in
                        ' other columns were cleared above. An empty text cell therefore comes
                        ' back as "".
                        If w(k) = "^^" Then
                            w(k) = ""
                        End If
                        ' "$$" turns back into a line break, so a cell that really contained "$$"
                        ' also reads back as a line break.
                        w(k) = w(k).Replace("$$", vbCrLf)
                        ' The column converts the text to its own type. Text it cannot convert
                        ' throws out of the method and the whole parse is lost.
                        dr(k) = w(k)
                    End If
                End If
            Next
            DT.Rows.Add(dr)

        Next
        Return DT

    End Function

    ''' <summary>
    ''' Downloads Source to the file Dest with empty credentials, overwriting Dest. ShowProcess
    ''' shows the progress dialog and connectionTimeout is in milliseconds; a user cancel in that
    ''' dialog is ignored. It returns True on success, or shows the error and returns False.
    ''' </summary>
    Public Function DownloadFile_To(ByVal Source As String, ByVal Dest As String, Optional ByVal ShowProcess As Boolean = True, Optional ByVal connectionTimeout As Integer = 10000) As Boolean
        '************************************************************************************************************************************************************************
        Try
            My.Computer.Network.DownloadFile(Source, Dest, "", "", ShowProcess, connectionTimeout, True, FileIO.UICancelOption.DoNothing)
            Return True
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & Source, , "DownloadFile_To")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' DestPath is joined directly to FileName, so it must end with a path separator; for example,
    ''' "C:\tmp\" and "a.txt" give "C:\tmp\a.txt". The download uses a 500 ms timeout, no progress
    ''' dialog and overwrites the target.
    ''' </summary>
    Public Function FtpDownloadFile_To(ByVal ftp_Address As String, ByVal Username As String, ByVal Password As String, ByVal FileName As String, ByVal DestPath As String) As Boolean
        '******************************************************************************************************************************************************************************
        Dim DestFileName As String = DestPath & FileName
        Dim ShowProcess As Boolean = False
        Dim ShowMsg As Boolean = True
        Try
            ' Checking first means a missing remote file returns False quietly instead of reaching
            ' the message box in the Catch.
            If Not CheckIfFtpFileExists(ftp_Address, Username, Password, FileName) Then
                Return False
            End If
            Dim SourceFile As String = ftp_Address & "/" & FileName
            My.Computer.Network.DownloadFile(SourceFile, DestFileName, Username, Password, ShowProcess, 500, True, FileIO.UICancelOption.DoNothing)
            Return True
        Catch ex As Exception
            If ShowMsg Then
                MsgBox(ex.Message & vbCrLf & "Username: " & Username & vbCrLf & "Password: " & Password & vbCrLf & "FileName: " & FileName)
            End If
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Sends an FTP SIZE request for the file. Only a "file unavailable" reply (status 550) returns
    ''' False; a successful reply, or any other FTP status in a WebException, returns True.
    ''' </summary>
    Public Function CheckIfFtpFileExists(ftp_Address As String, Username As String, Password As String, FileName As String) As Boolean
        '************************************************************************************************************************************************************************
        Dim sourceUri As String = ftp_Address & "/" & FileName

        Dim ftpRequest As System.Net.FtpWebRequest = System.Net.FtpWebRequest.Create(sourceUri)
        ftpRequest.Credentials = New System.Net.NetworkCredential(Username, Password)
        ftpRequest.Method = System.Net.WebRequestMethods.Ftp.GetFileSize

        Try
            Dim ftpResponse As System.Net.FtpWebResponse = ftpRequest.GetResponse()

        Catch ex As System.Net.WebException

            ' For FTP requests the exception's Response is the FtpWebResponse that holds the
            ' server's status code.
            Dim ftpResponse As System.Net.FtpWebResponse = CType(ex.Response, System.Net.FtpWebResponse)
            If System.Net.FtpStatusCode.ActionNotTakenFileUnavailable = ftpResponse.StatusCode Then
                Return False
            End If

        End Try
        Return True

    End Function
    Public Function ConvertStringToDataTable_New(ByVal AllText As String) As DataTable
        '******************************************************************************
        Dim DT As New DataTable
        Dim k As Short
        Dim i As Short
        Dim t() As String = Strings.Split(AllText, vbCrLf)
        Dim Headers() As String = Strings.Split(t(0), vbTab)
        Dim ColumnsType() As String = Strings.Split(t(1), vbTab)
        ' When the first two lines have the same number of fields, the text is taken to start with
        ' headers. For example, "Name\tQty" over "String\tInt32" gets a placeholder name line
        ' added. The marker test keeps a one-column file that already has its name line from being
        ' prefixed a second time.
        If Headers.Length = ColumnsType.Length AndAlso Not t(0).StartsWith("<Table Name:>") Then
            AllText = "<Table Name:> blablabla" & vbCrLf & AllText
            t = Strings.Split(AllText, vbCrLf)
        End If

        ' The name is everything after the marker, including a leading space such as " blablabla".
        Dim TabName As String = t(0).Replace("<Table Name:>", "")
        DT.TableName = TabName
        Dim Hdr() As String = Strings.Split(t(1), vbTab)
        Dim FieldsType() As String = Strings.Split(t(2), vbTab)
        For i = 0 To UBound(Hdr)
            If i > 0 Then
                If Hdr(i) = Hdr(i - 1) Then
                    Hdr(i) += "A"
                End If
            End If
            Dim Dot_Net_Type As Type = Type.GetType("System.String")
            Try
                Dot_Net_Type = Type.GetType("System." & FieldsType(i))
            Catch ex As Exception

                Dot_Net_Type = Type.GetType("System.String")
            End Try
            If Dot_Net_Type Is Nothing Then Dot_Net_Type = Type.GetType("System.String")
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

            DT.Columns.Add(Hdr(i), Dot_Net_Type)

        Next
        For i = 3 To UBound(t)

            Dim w() As String = Strings.Split(t(i), vbTab)
            If UBound(w) < UBound(Hdr) Then
                Exit For
            End If
            Dim dr As DataRow
            dr = DT.NewRow
            Dim ColumnType As String
            For k = 0 To UBound(Hdr)
                ColumnType = DT.Columns(k).DataType.ToString
                ' Treats the "^^" empty-cell mark the same way as ConvertStringToDataTable_Old
                ' does.
                If w(k) = "^^" AndAlso ColumnType <> "System.String" Then
                    w(k) = ""
                End If
                If w(k).ToString = "" Then

                    Select Case ColumnType
                        Case "System.Boolean"
                            w(k) = "False"
                            dr(k) = CBool(w(k))
                        Case "System.Int16"
                            w(k) = "0"
                            dr(k) = 0
                    End Select
                Else

                    If w(k) = "^^" Then
                        w(k) = ""
                    End If
                    w(k) = w(k).Replace("$$", vbCrLf)
                    ' Date and number columns here take the raw text, and the DataRow does the
                    ' conversion.
                    dr(k) = w(k)
                End If
            Next
            DT.Rows.Add(dr)

        Next
        Return DT
    End Function
    ''' <summary>
    ''' Serializes DT in the _Old layout and overwrites Filename with the result.
    ''' </summary>
    Public Sub SaveSimpleDataTable_Old(ByVal Filename As String, ByVal DT As DataTable)
        '**************************************************************************************
        Dim Str As String = ConvertDataTableToString_Old(DT)
        SaveUnicodeTextFile(Filename, Str)
    End Sub

    ''' <summary>
    ''' Serializes DT in the name-line layout and overwrites Filename with the result.
    ''' </summary>
    Public Sub SaveSimpleDataTable_New(ByVal Filename As String, ByVal DT As DataTable)
        '**************************************************************************************
        Dim Str As String = ConvertDataTableToString_New(DT)
        SaveUnicodeTextFile(Filename, Str)
    End Sub
    ''' <summary>
    ''' Writes the name line, the headers, the Type.Name of each column, then one tab-separated line
    ''' for each row that is not deleted. Cells use ToString, so DBNull and empty values both become
    ''' "".
    ''' </summary>
    Public Function ConvertDataTableToString_New(ByVal DT As DataTable) As String
        '********************************************************************************
        Dim StrDT As String = "<Table Name:>" & DT.TableName & vbCrLf
        Dim i, k As Short
        Dim LineStr As String = ""
        Dim CellStr As String = ""
        Dim ColStr As String = ""
        Dim Element As String
        Dim ColumnType As String
        For i = 0 To DT.Columns.Count - 1
            ColStr &= DT.Columns(i).ColumnName
            ' Type.Name is the short name, such as "DateTime". The readers prefix "System.", so
            ' only types in the System namespace read back with their own type, and others come
            ' back as String.
            ColumnType = DT.Columns(i).DataType.Name
            CellStr &= ColumnType
            If i < DT.Columns.Count - 1 Then
                ColStr &= vbTab
                CellStr &= vbTab
            End If

        Next i
        StrDT &= ColStr & vbCrLf & CellStr
        For k = 0 To DT.Rows.Count - 1
            ' Deleted rows are skipped, because reading fields of a deleted row throws
            ' DeletedRowInaccessibleException.
            If DT.Rows(k).RowState = DataRowState.Deleted Then
            Else
                LineStr = ""
                StrDT &= vbCrLf
                For i = 0 To DT.Columns.Count - 1
                    Element = DT.Rows(k)(i).ToString
                    ' Only the CRLF pair is encoded, which matches the readers because they split
                    ' lines on CRLF.
                    Element = Element.Replace(vbCrLf, "$$")
                    If Element = "" Then Element = ""
                    LineStr &= Element
                    If i < DT.Columns.Count - 1 Then
                        LineStr &= vbTab
                    End If
                Next i
                StrDT &= LineStr
            End If
        Next
        Return StrDT

    End Function
    ''' <summary>
    ''' Same as the name-line writer, except that it has no name line, formats dates with
    ''' ConvertDateToStr and writes empty non-date cells as "^^".
    ''' </summary>
    Public Function ConvertDataTableToString_Old(ByVal DT As DataTable) As String
        '********************************************************************************
        Dim StrDT As String = ""
        Dim i, k As Short
        Dim LineStr As String = ""
        Dim CellStr As String = ""
        Dim ColStr As String = ""
        Dim Element As String
        For i = 0 To DT.Columns.Count - 1
            ColStr &= DT.Columns(i).ColumnName
            CellStr &= DT.Columns(i).DataType.Name
            If i < DT.Columns.Count - 1 Then
                ColStr &= vbTab
                CellStr &= vbTab
            End If

        Next i
        StrDT &= ColStr & vbCrLf & CellStr
        For k = 0 To DT.Rows.Count - 1
            If DT.Rows(k).RowState = DataRowState.Deleted Then
            Else
                LineStr = ""
                StrDT &= vbCrLf
                For i = 0 To DT.Columns.Count - 1
                    If DT.Columns(i).DataType Is GetType(DateTime) Then
                        Element = Global.NorraTro.StringsFunctions.ConvertDateToStr(DT.Rows(k)(i))
                    Else
                        Element = DT.Rows(k)(i).ToString
                        Element = Element.Replace(vbCrLf, "$$")
                        ' The "^^" mark is mapped back by the _Old reader: to "" in String
                        ' columns, and to the empty-value defaults in other types.
                        If Element = "" Then Element = "^^"
                    End If
                    LineStr &= Element
                    If i < DT.Columns.Count - 1 Then
                        LineStr &= vbTab
                    End If
                Next i
                StrDT &= LineStr
            End If
        Next
        Return StrDT

    End Function

    ''' <summary>
    ''' Writes headers, with line breaks replaced by spaces, and then rows, with no name or type
    ''' line. It uses the same date formatting and the same "^^" and "$$" marks as
    ''' ConvertDataTableToString_Old. ConvertSimpleTextToDataTable reads this shape but keeps those
    ''' marks as literal text.
    ''' </summary>
    Public Function ConvertDataTableToSimpleString(ByVal DT As DataTable) As String
        '************************************************************************************
        Dim StrDT As String = ""
        Dim i, k As Short
        Dim LineStr As String = ""
        Dim ColStr As String = ""
        Dim Element As String
        For i = 0 To DT.Columns.Count - 1
            ColStr &= DT.Columns(i).ColumnName.Replace(vbCrLf, " ")

            If i < DT.Columns.Count - 1 Then
                ColStr &= vbTab
            End If

        Next i
        StrDT &= ColStr
        For k = 0 To DT.Rows.Count - 1
            If DT.Rows(k).RowState = DataRowState.Deleted Then
            Else
                LineStr = ""
                StrDT &= vbCrLf
                For i = 0 To DT.Columns.Count - 1
                    If DT.Columns(i).DataType Is GetType(DateTime) Then
                        Element = Global.NorraTro.StringsFunctions.ConvertDateToStr(DT.Rows(k)(i))
                    Else
                        Element = DT.Rows(k)(i).ToString
                        Element = Element.Replace(vbCrLf, "$$")
                        If Element = "" Then Element = "^^"
                    End If
                    LineStr &= Element
                    If i < DT.Columns.Count - 1 Then
                        LineStr &= vbTab
                    End If
                Next i
                StrDT &= LineStr
            End If
        Next
        Return StrDT

    End Function
    ''' <summary>
    ''' Leaves DT untouched when the file text is empty; otherwise it replaces DT with the parse
    ''' result, which can be Nothing.
    ''' </summary>
    Public Sub OpenSimpleDataTable_Old(ByVal Filename As String, ByRef DT As DataTable) '*
        '************************************************************************
        Dim Str As String = OpenUnicodeTextFile(Filename)
        ' In VB string comparison Nothing equals "", so the first test already covers a Nothing
        ' result.
        If Str = "" Or (Str Is Nothing) Then
            Exit Sub
        End If
        DT = ConvertStringToDataTable_Old(Str)

    End Sub
    ''' <summary>
    ''' Leaves DT untouched when the file text is empty; otherwise it replaces DT with the name-line
    ''' parse.
    ''' </summary>
    Public Sub OpenSimpleDataTable_New(ByVal Filename As String, ByRef DT As DataTable) '*
        '************************************************************************
        Dim Str As String = OpenUnicodeTextFile(Filename)
        If Str = "" Or (Str Is Nothing) Then
            Exit Sub
        End If
        DT = ConvertStringToDataTable_New(Str)
    End Sub
    ''' <summary>
    ''' Returns True when the file does not exist or the user agrees to replace it, and False
    ''' otherwise.
    ''' </summary>
    Public Function AlaramReplace(ByVal Filename As String) As Boolean
        '***********************************************************
        Dim FF As New FileInfo(Filename)
        If Not FF.Exists Then
            Return True
        End If
        If MsgBox("A file with this name exists already. Replace it?", MsgBoxStyle.YesNo, FF.Name) = MsgBoxResult.Yes Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Adds the column only when no column has exactly that name; an existing column is left as it
    ''' is.
    ''' </summary>
    Public Sub AddColumnToTable(ByRef Dt As DataTable, ByVal NewColumnName As String, ByVal NewType As Type, ByVal DefaultValue As Object)
        '***************************************************************************************************************************************************************************************************
        Dim Exist As Boolean = False
        For i As Short = 0 To Dt.Columns.Count - 1
            If NewColumnName = Dt.Columns(i).ColumnName Then
                Exist = True
                Exit For
            End If
        Next
        If Not Exist Then
            Dt.Columns.Add(NewColumnName, NewType)
            For i As Short = 0 To Dt.Rows.Count - 1
                ' The default is written into each current row rather than set as the column's
                ' DefaultValue, so rows added later start without it.
                Dt.Rows(i)(NewColumnName) = DefaultValue
            Next
        End If

    End Sub

    ''' <summary>
    ''' Reads a header line followed by data lines into a table named "None" in which every column
    ''' is String. Values are stored as written, so "^^" and "$$" stay literal.
    ''' </summary>
    Public Function ConvertSimpleTextToDataTable(ByVal AllText As String) As DataTable
        '****************************************************************************
        Dim DT As New DataTable
        Dim k As Short
        Dim i As Short
        Dim t() As String = Strings.Split(AllText, vbCrLf)

        DT.TableName = "None"
        Dim Headers() As String = Strings.Split(t(0), vbTab)
        For i = 0 To Headers.Length - 1
            If i > 0 Then
                If Headers(i) = Headers(i - 1) Then
                    Headers(i) += "A"
                End If
            End If
            Dim Dot_Net_Type As Type = Type.GetType("System.String")
            DT.Columns.Add(Headers(i), Dot_Net_Type)

        Next
        For i = 1 To t.Length - 1


            Dim w() As String = Strings.Split(t(i), vbTab)
            ' Parsing ends at the first line with too few fields, such as the empty line left by a
            ' trailing CRLF.
            If UBound(w) < UBound(Headers) Then
                w = w
                Exit For
            End If
            Dim dr As DataRow
            dr = DT.NewRow
            Dim ColumnType As String
            For k = 0 To UBound(Headers)
                ColumnType = DT.Columns(k).DataType.ToString
                dr(k) = w(k)
            Next
            i = i
            DT.Rows.Add(dr)

        Next
        Return DT

    End Function

    Public Function ConvertTextToDataTable(ByVal AllText As String) As DataTable
        '**********************************************************************
        Dim DT As New DataTable
        Dim k As Integer
        Dim i As Integer
        Dim t() As String = Strings.Split(AllText, vbCrLf)

        ' If the marker is missing, the whole first line becomes the table name anyway.
        Dim TabName As String = t(0).Replace("<Table Name:>", "")
        DT.TableName = TabName
        Dim Hdr() As String = Strings.Split(t(1), vbTab)
        Dim FieldsType() As String = Strings.Split(t(2), vbTab)
        For i = 0 To UBound(Hdr)
            If i > 0 Then
                If Hdr(i) = Hdr(i - 1) Then
                    Hdr(i) += "A"
                End If
            End If
            Dim Dot_Net_Type As Type = Type.GetType("System.String")
            Try
                Dot_Net_Type = Type.GetType("System." & FieldsType(i))
            Catch ex As Exception

                Dot_Net_Type = Type.GetType("System.String")
            End Try
            If Dot_Net_Type Is Nothing Then Dot_Net_Type = Type.GetType("System.String")
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

            DT.Columns.Add(Hdr(i), Dot_Net_Type)

        Next
        For i = 3 To UBound(t)
            Try
                Dim w() As String = Strings.Split(t(i), vbTab)
                ' Exit For inside the Try still ends the whole row loop, not just the current row.
                If UBound(w) < UBound(Hdr) Then
                    w = w
                    Exit For
                End If
                Dim dr As DataRow
                dr = DT.NewRow
                Dim ColumnType As String
                For k = 0 To UBound(Hdr)
                    ColumnType = DT.Columns(k).DataType.ToString
                    If w(k).ToString = "" Then

                        Select Case ColumnType
                            Case "System.Boolean"
                                w(k) = "False"
                                dr(k) = CBool(w(k))
                            Case "System.Int16"
                                w(k) = "0"
                                dr(k) = 0
                        End Select
                    Else
                        If w(k) = "^^" Then
                            w(k) = ""
                        End If
                        w(k) = w(k).Replace("$$", vbCrLf)
                        dr(k) = w(k)
                    End If
                Next
                i = i
                DT.Rows.Add(dr)
            Catch ex As Exception
                ex = ex
            End Try
        Next
        Return DT
    End Function
    ''' <summary>
    ''' Produces the same layout as ConvertDataTableToString_New, and returns "" for Nothing.
    ''' </summary>
    Public Function ConvertDataTableToString(ByVal DT As DataTable) As String
        '**********************************************************************
        If DT Is Nothing Then Return ""
        Dim StrDT As String = "<Table Name:>" & DT.TableName & vbCrLf
        Dim i, k As Integer
        Dim LineStr As String = ""
        Dim CellStr As String = ""
        Dim ColStr As String = ""
        Dim Element As String
        Dim ColumnType As String
        For i = 0 To DT.Columns.Count - 1
            ColStr &= DT.Columns(i).ColumnName
            ColumnType = DT.Columns(i).DataType.Name
            CellStr &= ColumnType
            If i < DT.Columns.Count - 1 Then
                ColStr &= vbTab
                CellStr &= vbTab
            End If

        Next i
        StrDT &= ColStr & vbCrLf & CellStr
        For k = 0 To DT.Rows.Count - 1
            If DT.Rows(k).RowState = DataRowState.Deleted Then
            Else
                LineStr = ""
                StrDT &= vbCrLf
                For i = 0 To DT.Columns.Count - 1
                    Element = DT.Rows(k)(i).ToString
                    Element = Element.Replace(vbCrLf, "$$")
                    If Element = "" Then Element = ""
                    LineStr &= Element
                    If i < DT.Columns.Count - 1 Then
                        LineStr &= vbTab
                    End If
                Next i
                StrDT &= LineStr
            End If
        Next
        Return StrDT
    End Function
    ''' <summary>
    ''' Writes nothing, and leaves any existing file as it is, when the table is Nothing or has no
    ''' columns.
    ''' </summary>
    Public Sub SaveSimpleDataTable(ByVal Filename As String, ByVal DT As DataTable)
        '**************************************************************************
        If DT Is Nothing Then
        Else
            If DT.Columns.Count = 0 Then
                Exit Sub
            End If
            Dim Str As String = ConvertDataTableToString(DT)
            If Str.Trim.Length = 0 Then Exit Sub
            SaveUnicodeTextFile(Filename, Str)

        End If
    End Sub

    ''' <summary>
    ''' Always returns a table, never Nothing. A blank file shows a message and returns a new empty
    ''' table.
    ''' </summary>
    Public Function ImportSimpleDataTable(ByVal Filename As String) As DataTable
        '**************************************************************************
        Dim Str As String
        Dim DT As New DataTable
        Str = OpenUnicodeTextFile(Filename)
        If Str.Trim = "" Then
            MsgBox(Filename & vbCrLf & "הקובץ ריק", , "ImportSimpleDataTable")
            Return DT
        End If
        ' Text shorter than 10 characters also yields the empty table, but without a message.
        If Str.Trim = "" Or Str.Length < 10 Or (Str Is Nothing) Then
        Else
            DT = ConvertTextToDataTable(Str)
        End If
        Return DT
    End Function
    ''' <summary>
    ''' Clears the rows of the old table before replacing the ByRef variable with the newly parsed
    ''' table. Other references to the old table therefore see it emptied.
    ''' </summary>
    Public Sub OpenSimpleDataTable(ByVal Filename As String, ByRef DT As DataTable) '*
        '************************************************************************
        Dim Str As String = OpenUnicodeTextFile(Filename)
        If Str = "" Or (Str Is Nothing) Then
        Else
            If Not DT Is Nothing Then
                DT.Clear()
            End If
            DT = ConvertTextToDataTable(Str)
        End If

    End Sub

    Public Sub ReadDataFileTabDelimited(ByVal FileName As String, ByRef DataArr(,) As String, ByRef ErrorCase As Boolean)
        Dim ColumnsWords() As String
        Dim ColumnsCount As Short
        Dim i As Short
        Dim Str As String
        Dim y() As String
        Dim j As Short
        Dim k As Short
        ' ReDim throws away whatever array the caller passed in.
        ReDim DataArr(35, 14)
        On Error GoTo Err1
        ErrorCase = False
        Str = OpenUnicodeTextFile(FileName)
        ColumnsWords = Strings.Split(Str, vbCrLf)
        ColumnsCount = 0
        k = 0
        j = 0
        For i = 0 To 10
            If InStr(1, ColumnsWords(i), "אלול") > 0 Then Exit For
        Next i
        For j = 1 To 30
            y = Strings.Split(ColumnsWords(j + i), vbTab)
            For k = 0 To UBound(y)
                ' Fields are stored in reverse order: "a\tb\tc" puts "c" in column 0 and "a" in
                ' column 2.
                DataArr(j, k) = y(UBound(y) - k)
                On Error GoTo Err1
            Next k
        Next j
        Exit Sub
Err1:
        If ShowMsgBox Then MsgBox(Conversion.Str(Err.Number) & " " & Err.Description & vbCrLf & FileName, MsgBoxStyle.MsgBoxRight, "Read Data File Tab Delimited")
        ErrorCase = True
    End Sub
    ''' <summary>
    ''' Copies Filename into Dir under the same name. It does nothing when the source already is
    ''' that exact path string, and asks before replacing an existing file. An error during a
    ''' confirmed replace is not caught here.
    ''' </summary>
    Public Sub CopyFileToSelectDir(ByVal Filename As String, ByVal Dir As String) '*
        '**********************************************************************
        Dim FF As New FileInfo(Filename)
        ' A trailing backslash is added so the folder and the file name join correctly; for
        ' example, "C:\Data" and "a.txt" give "C:\Data\a.txt".
        If Not (Microsoft.VisualBasic.Right(Dir, 1) = "\") Then
            Dir &= "\"
        End If
        If Filename = Dir & FF.Name Then
            Exit Sub
        End If
        If Not FileExist(Dir & FF.Name) Then
            Try
                FileSystem.FileCopy(Filename, Dir & FF.Name)
            Catch ex As Exception
                MsgBox(ex.Message & vbCrLf & Filename & vbCrLf & Dir & FF.Name, MsgBoxStyle.OkOnly, "CopyFileToSelectDir")
            End Try

        Else
            If MsgBox("File already exist . do you want to replace?", MsgBoxStyle.YesNo, FF.Name) = MsgBoxResult.Yes Then
                FileSystem.FileCopy(Filename, Dir & FF.Name)
            End If
        End If
    End Sub
    Public Function FileExist(ByVal Filename As String) As Boolean
        '*******************************************************
        Return My.Computer.FileSystem.FileExists(Filename)
    End Function
    ''' <summary>
    ''' Returns "" for an empty argument; otherwise it returns the name part, so "C:\x\a.txt" gives
    ''' "a.txt".
    ''' </summary>
    Public Function FileNameOnly(ByVal FileName As String) As String
        '*******************************************************
        If FileName = "" Then Return ""
        Dim FF As New FileInfo(FileName)
        Return FF.Name
    End Function
    ''' <summary>
    ''' Reads the whole file as text; StreamReader picks the encoding from a byte-order mark and
    ''' otherwise uses UTF-8. On failure it returns "" unless ShowMsgBox is set and the user chooses
    ''' to retry, which repeats the whole attempt.
    ''' </summary>
    Public Function OpenUnicodeTextFile(ByVal FileName As String) As String
        '*********************************************************************
        Dim s As String = ""
Begin:
        Try
            Dim Fs As New Filestream(FileName, filemode.OpenOrCreate, fileaccess.Read)
            Dim W As New StreamReader(Fs)
            Dim Txt As String = W.ReadToEnd
            Fs.Close()
            W.Close()
            W.Dispose()
            Fs.Dispose()
            s = Txt

        Catch ex As Exception
            If ShowMsgBox Then
                If MsgBox(ex.Message & vbCrLf & FileName & vbCrLf & "Try again?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    GoTo Begin
                End If
            End If

        End Try
        Return s
    End Function

    ''' <summary>
    ''' Overwrites or creates the file with Str followed by a CRLF, which the readers see as a final
    ''' empty line. On failure it retries while ShowMsgBox is set and the user answers Yes.
    ''' </summary>
    Public Sub SaveUnicodeTextFile(ByVal FileName As String, ByVal Str As String)
        '*******************************************************************************
Begin:
        Try
            Dim F As New FileStream(FileName, FileMode.Create, FileAccess.Write)
            Dim R As New StreamWriter(F)
            R.NewLine = vbCrLf
            R.WriteLine(Str)
            R.Close()
            F.Close()
            R = Nothing
            F = Nothing
        Catch ex As Exception
            If ShowMsgBox Then
                If MsgBox(ex.Message & vbCrLf & "SaveUnicodeTextFile" & vbCrLf & FileName & vbCrLf & "Try again?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    GoTo Begin
                End If
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Changes the process current directory to Path and collects the names matching "*." &amp; Ext
    ''' into B, growing B one slot at a time. B must already have at least one slot, and B(0) is ""
    ''' when nothing matches.
    ''' </summary>
    Sub FileList(ByVal Path As String, ByVal Ext As String, ByRef B() As String)
        '*************************************************************************
        Dim S As String = ""
        Dim I As Short
        ChDir(Path)
        S = Dir("*." & Ext)
        B(0) = S
        While S <> ""
            S = Dir()
            ' Dir returns "" when no names are left, and in VB "" equals Nothing, so this ends the
            ' listing.
            If S = Nothing Then Exit Sub
            I += 1
            ReDim Preserve B(I)
            B(I) = S
        End While

    End Sub
    ''' <summary>
    ''' Returns everything after the first dot: "a.b.txt" gives "b.txt", and a name with no dot
    ''' gives "".
    ''' </summary>
    Function Ext(ByVal FileName As String) As String
        '_Extract file extension from Filename
        '***********************************************
        Dim S As String = ""
        Dim I As Short
        I = InStr(FileName, ".")
        If I > 0 Then
            S = Mid(FileName, I + 1)
        Else
        End If
        Return S
    End Function
End Module
