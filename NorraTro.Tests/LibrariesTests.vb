Imports cls_Check_Client_Status

Public Class LibrariesTests

    <Fact>
    Public Sub EachLocalityOfAnAreaGetsItsOwnRow()
        ' Created as the Options dialog creates it.
        Dim Areas As New cYishuvimAreas.cYishuvimAreas("sfjskjfs45395")
        ' Find searches the view's sort key, so the view is ordered by locality name; a name not
        ' found gives -1, which the i >= 0 checks catch.
        Dim dv As DataView = Areas.dvYishuvim
        Dim i As Integer = dv.Find("שדרות")
        Assert.True(i >= 0)
        Assert.Equal("עוטף עזה", dv(i)(cYishuvimAreas.cYishuvimAreas.Yish_Area))
        ' The area with its number, "עוטף עזה 230", is the form the alert feed names and the
        ' Options dialog shows.
        Assert.Equal("עוטף עזה 230", dv(i)(cYishuvimAreas.cYishuvimAreas.Yish_Area_a_Num))
        ' The next name of the same comma list stands on its own row, trimmed.
        i = dv.Find("נתיב העשרה")
        Assert.True(i >= 0)
        Assert.Equal("עוטף עזה", dv(i)(cYishuvimAreas.cYishuvimAreas.Yish_Area))
    End Sub

    <Fact>
    Public Sub AnyOtherArgumentLoadsNoTables()
        Assert.Null(New cYishuvimAreas.cYishuvimAreas("other").dvYishuvim)
    End Sub

    ''' <summary>
    ''' Any key works as long as the writer and the request use the same one; with the key {9, 9}
    ''' the same list reads as no file.
    ''' </summary>
    Private Shared ReadOnly TestKey() As Integer = {3, 1, 4, 1, 5}

    Private Shared Function WriteClientList(ByVal Rows()() As String) As String
        Dim Dir As String = Path.Combine(Path.GetTempPath(), "cl_" & Guid.NewGuid.ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Dir)
        Dim Columns() As String = {"client_ID", "client_serial_code", "local_ID", "status", "expiration_date",
                                   "EnableDryContact", "client_city", "client_name", "Installer_Name"}
        ' With one row the text is "1-1-30<<Table
        ' Name>>client_ID~~...~~Installer_Name>>7~~AAA111~~...": the "1-1-30" head, then the table
        ' name, the columns, and each row after ">>".
        Dim Text As String = "1-1-30<<Table Name>>" & String.Join("~~", Columns)
        For Each R As String() In Rows
            Text &= ">>" & String.Join("~~", R)
        Next
        ' Dir ends in its separator, so plain concatenation gives the file's path.
        File.WriteAllText(Dir & "cl_lst.ttt", ENECRYPTION(Text, TestKey, False))
        Return Dir
    End Function

    <Fact>
    Public Sub ClientStatusComesFromTheEncryptedList()
        Dim Dir As String = WriteClientList({
            New String() {"7", "AAA111", "0", "Status_Forever", "1-1-30", "True", "חיפה", "בית ספר", "דני"},
            New String() {"8", "BBB222", "1", "Status_Off", "1-1-20", "", "חיפה", "גן", "דני"}})
        Dim Request As New ClientStatusRequest
        Request.prMainPath = Dir
        Request.prKey = TestKey
        Request.prLocalFilename = "cl_lst.ttt"

        Dim Details As String = "", Id As String = "", FileExp, ClientExp As Date
        Dim Dry As Boolean
        Assert.Equal("Status_Forever", Request.GetClientStatus("AAA111", Details, FileExp, ClientExp, Id, Dry))
        ' The client_ID "7" comes back padded to six digits, the "1-1-30" date as 1 January 2030,
        ' and "True" in EnableDryContact as the Dry flag.
        Assert.Equal("000007", Id)
        Assert.Equal(New Date(2030, 1, 1), ClientExp)
        Assert.True(Dry)
        Assert.Contains("בית ספר", Details)
        Assert.Equal("Status_Off", Request.GetClientStatus("BBB222", Details, FileExp, ClientExp, Id))
        ' A serial code absent from the list is Status_Unregistered; the calls without Dry leave
        ' that argument out.
        Assert.Equal("Status_Unregistered", Request.GetClientStatus("CCC333", Details, FileExp, ClientExp, Id))
    End Sub

    <Fact>
    Public Sub AListReadWithAnotherKeyGivesNoFile()
        Dim Dir As String = WriteClientList({New String() {"7", "AAA111", "0", "Status_Forever", "1-1-30", "True", "a", "b", "c"}})
        Dim Request As New ClientStatusRequest
        Request.prMainPath = Dir
        Request.prKey = New Integer() {9, 9}
        Request.prLocalFilename = "cl_lst.ttt"
        Assert.Equal("Status_No_File", Request.GetClientStatus("AAA111", "", Nothing, Nothing, ""))
    End Sub
End Class
