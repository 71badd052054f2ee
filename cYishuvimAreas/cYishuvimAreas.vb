''' <summary>
''' Builds a lookup of settlements from an embedded tab-separated text resource. The text is parsed
''' into a typed DataTable. Each of its rows holds a comma-separated list of names, and that list is
''' expanded into one row per name. The result is exposed as a view sorted by name. Loading happens
''' only when the constructor's argument matches a fixed string; otherwise dtYishuvim stays an empty
''' table and both views stay Nothing.
''' </summary>
Public Class cYishuvimAreas
    Friend dtAreas As DataTable
    Public dvAreas As DataView

    Friend dtYishuvim As DataTable = New DataTable
    Public dvYishuvim As DataView

    Public Sub OpendtYishuvim()
        Dim Areas As String
        Areas = My.Resources.Yishuvim_Areas
        dtAreas = ConvertStringToDataTable_Old(Areas)


        dvAreas = dtAreas.DefaultView
        ' Clearing the rows and columns first lets a repeated call rebuild the table instead of
        ' failing on duplicate column names.
        dtYishuvim.Rows.Clear()
        dtYishuvim.Columns.Clear()
        With dtYishuvim
            .Columns.Add(Yish_Name)
            .Columns.Add(Yish_Area)
            .Columns.Add(Yish_Num)
            .Columns.Add(Yish_Area_a_Num)
        End With
        Dim Row As DataRow
        Dim Area, Yishuv, NumArea As String
        Dim ListYishuvim() As String
        ' Column 0 is read as the area, column 1 as its number and column 2 as a comma-separated
        ' name list. For example, a row of "North", "3", "A, B" yields two rows named "A" and "B",
        ' both with Area_a_Num "North 3".
        For XA As Short = 0 To dvAreas.Count - 1
            Area = dvAreas.Item(XA)(0)
            Yishuv = dvAreas.Item(XA)(1).ToString
            NumArea = dvAreas.Item(XA)(2)
            ' An empty list still yields one row with an empty name, because Split of an empty
            ' string returns one empty element.
            ListYishuvim = Split(NumArea, ",")
            For I As Short = 0 To ListYishuvim.Length - 1
                Row = dtYishuvim.NewRow
                Row(Yish_Name) = ListYishuvim(I).Trim
                Row(Yish_Area) = Area.Trim
                Row(Yish_Num) = Yishuv.Trim
                Row(Yish_Area_a_Num) = Area.Trim & " " & Yishuv.Trim
                dtYishuvim.Rows.Add(Row)
            Next
        Next
        dtYishuvim.AcceptChanges()
        dvYishuvim = dtYishuvim.DefaultView
        ' Sorting on Name lets callers use Find or FindRows on dvYishuvim by name.
        dvYishuvim.Sort = Yish_Name
    End Sub
    Public Const Yish_Name As String = "Name"
    Public Const Yish_Area As String = "Area"
    Public Const Yish_Num As String = "Num"
    Public Const Yish_Area_a_Num As String = "Area_a_Num"

    ''' <summary>
    ''' Lines are split on CRLF. The first line holds the column titles, the second holds type names
    ''' to be prefixed with "System.", and the rest hold tab-separated data. Empty or single-line
    ''' text returns Nothing.
    ''' </summary>
    Public Function ConvertStringToDataTable_Old(ByVal AllText As String) As DataTable

        If AllText.ToString = "" Then Return Nothing
        ConvertStringToDataTable_Old = New DataTable
        Dim FirstSplits As String() = Split(AllText, vbCrLf)
        If FirstSplits.Length = 1 Then Return Nothing
        Dim Titels As String() = Split(FirstSplits(0), vbTab)
        Dim TypeColumn As String() = Split(FirstSplits(1), vbTab)
        For I As Short = 0 To UBound(Titels, 1)
            If I > 0 Then
                ' Only a title equal to the one just before it gets "A" appended, so a duplicate
                ' further apart reaches Columns.Add unchanged.
                If Titels(I) = Titels(I - 1) Then
                    Titels(I) &= "A"
                End If
            End If
            ' An unknown type name makes GetType return Nothing, and a type line shorter than the
            ' title line throws here; both cases fall back to String.
            Dim TypeColumnC As Type = Type.GetType("System.String")
            Try
                TypeColumnC = Type.GetType("System." & TypeColumn(I))
            Catch ex As Exception
                TypeColumnC = Type.GetType("System.String")
            End Try
            If TypeColumnC Is Nothing Then TypeColumnC = Type.GetType("System.String")

            ConvertStringToDataTable_Old.Columns.Add(Titels(I), TypeColumnC)
        Next
        Dim RowData As String()
        Dim R As DataRow
        Dim TypeStr As String
        For x As Short = 2 To UBound(FirstSplits, 1)
            RowData = Split(FirstSplits(x), vbTab)
            ' Reading stops at the first line with fewer cells than titles, so an empty trailing
            ' line ends the table and any lines after it are dropped.
            If UBound(RowData, 1) < UBound(Titels, 1) Then
                Exit For
            End If
            R = ConvertStringToDataTable_Old.NewRow
            For I As Short = 0 To Titels.Length - 1
                TypeStr = ConvertStringToDataTable_Old.Columns(I).DataType.ToString
                ' Empty cells become False in Boolean columns and 0 in Int16 columns; in other
                ' columns they stay DBNull.
                If RowData(I).ToString = "" Then
                    Select Case TypeStr
                        Case "System.Boolean"
                            RowData(I) = False
                            R(I) = CBool(RowData(I))
                        Case "System.Int16"
                            RowData(I) = 0
                            R(I) = 0
                    End Select
                Else
                    If ConvertStringToDataTable_Old.Columns(I).DataType Is GetType(DateTime) Then
                        R(I) = ConvertStrToDate(RowData(I))
                    Else
                        ' "^^" stands for an explicitly empty string, and "$$" encodes a line
                        ' break inside a cell.
                        If RowData(I) = "^^" Then
                            RowData(I) = ""
                        End If
                        RowData(I) = RowData(I).Replace("$$", vbCrLf)
                        R(I) = RowData(I)
                    End If
                End If
            Next
            ConvertStringToDataTable_Old.Rows.Add(R)
        Next

    End Function
    ''' <summary>
    ''' Expects dash-separated parts with a two-digit year that has 2000 added, in day-month-year
    ''' order by default. For example, "05-03-21" gives day 5, month 3, year 2021. Any parse failure
    ''' returns a fixed far-future date instead of throwing.
    ''' </summary>
    Public Function ConvertStrToDate(ByVal str As String, Optional ByVal Order As String = "dmy") As Date

        Dim D() As String

        Try
            D = str.Split("-")
            Select Case Order
                Case "ymd"
                    ConvertStrToDate = New Date(2000 + CInt(D(0)), CInt(D(1)), CInt(D(2)))
                Case Else
                    ConvertStrToDate = New Date(2000 + CInt(D(2)), CInt(D(1)), CInt(D(0)))
            End Select

        Catch ex As Exception
            ConvertStrToDate = New Date(2999, 9, 9)
        End Try

    End Function
    Sub New(ByVal ps As String)
        ' Any other argument leaves the tables unloaded.
        If ps = "sfjskjfs45395" Then
            OpendtYishuvim()
        End If
    End Sub
End Class
