Imports System
Imports System.Net
Imports System.Text
Imports Microsoft.VisualBasic

''' <summary>
''' Keeps a client list that arrives encrypted, either from a web address or from a local copy, and
''' answers the status of a client serial code from it. clients_List_request starts an asynchronous
''' download guarded by a ten-second timer. The completion handler checks and decrypts the text
''' through UpdateDataTable, saves the raw text to the local file and raises
''' Clients_List_Downloaded. If the timer fires first, it cancels the download and raises that event
''' with False. prLocalFilename loads the saved copy the same way, so prKey must be set before it,
''' and prMainPath before a download is saved. GetClientStatus then looks up a serial code in
''' dvClientList.
''' </summary>
Public Class ClientStatusRequest
    Public Event client_status_received(ByVal Client_Status As String, ByVal Details As String, ByVal File_Expiration_date As Date, ByVal Client_Expiration_date As Date, _
                                        ByVal Client_ID As String, ByVal EnableDryContact As Boolean)
    Public Event Clients_List_Downloaded(ByVal OK As Boolean)

    ''' <summary>
    ''' Download timeout: enabled when a download starts and disabled by the completion handler, so
    ''' it ticks only when ten seconds pass without an answer.
    ''' </summary>
    Private Timer1 As System.Windows.Forms.Timer
    Private myClientsListDownloaded As Boolean
    Private myInternetConnction As Boolean

    Public Sub New()
        myClientsListDownloaded = False
        myInternetConnction = False
        Timer1 = New System.Windows.Forms.Timer
        Timer1.Interval = 10000
        Timer1.Enabled = False
        AddHandler Timer1.Tick, AddressOf Timer1_Tick
    End Sub

    ''' <summary>
    ''' Runs on timeout: cancels the pending download, marks the connection as down and reports
    ''' failure.
    ''' </summary>
    Private Sub Timer1_Tick()
        webClient.CancelAsync()
        myInternetConnction = False
        Timer1.Enabled = False
        RaiseEvent Clients_List_Downloaded(False)
    End Sub

    Public Sub clients_List_request()
        ' Clears the downloaded flag first, so it reads False until a new list has been accepted.
        myClientsListDownloaded = False
        DownloadStringInBackground(myWebAddress)
    End Sub

    Public Property prClientsListDownloaded() As Boolean
        Get
            Return myClientsListDownloaded
        End Get
        Set(ByVal value As Boolean)
            myClientsListDownloaded = value
        End Set
    End Property

    Public Property prInternetConnction() As Boolean
        Get
            Return myInternetConnction
        End Get
        Set(ByVal value As Boolean)
            myInternetConnction = value
        End Set
    End Property

    Private Sub DownloadStringInBackground(ByVal address As String)
        ' Removing before adding keeps exactly one handler attached however many requests are
        ' made, so each completion is handled once.
        RemoveHandler webClient.DownloadStringCompleted, AddressOf Clients_List_Download_Completed
        AddHandler webClient.DownloadStringCompleted, AddressOf Clients_List_Download_Completed
        ' A download that is still running is not restarted; the caller gets False at once.
        If webClient.IsBusy Then
            RaiseEvent Clients_List_Downloaded(False)
        Else
            Timer1.Enabled = True
            Try
                ' The no-cache policy and header ask for a fresh list rather than a cached copy.
                Dim cachePolicy As New System.Net.Cache.RequestCachePolicy( _
                System.Net.Cache.RequestCacheLevel.NoCacheNoStore)
                webClient.CachePolicy = cachePolicy
                webClient.Headers.Add("Cache-Control", "no-cache")

                webClient.Encoding = Encoding.UTF8
                webClient.DownloadStringAsync(New Uri(address))
            Catch ex As Exception
                MsgBox(ex.Message, , "DownloadStringInBackground")
            End Try
        End If
    End Sub

    Private Sub Clients_List_Download_Completed(ByVal sender As Object, ByVal e As System.Net.DownloadStringCompletedEventArgs)
        Dim Ene_Str As String
        Try
            ' e.Result throws when the download failed or was cancelled, which lands in the Catch
            ' and reports False.
            Ene_Str = e.Result
            If Ene_Str.Trim = "" Then
                myClientsListDownloaded = False
                myInternetConnction = False
                RaiseEvent Clients_List_Downloaded(False)
            Else
                If UpdateDataTable(Ene_Str) Then
                    ' Only text that passed UpdateDataTable's checks is kept as the local copy,
                    ' and it is saved still encrypted, as prLocalFilename reads it back.
                    SaveUnicodeTextFile(myMainPath & myLocalFilename, Ene_Str)
                    myClientsListDownloaded = True
                    RaiseEvent Clients_List_Downloaded(True)
                    myInternetConnction = True
                End If
            End If
        Catch ex As Exception
            myClientsListDownloaded = False
            myInternetConnction = False
            RaiseEvent Clients_List_Downloaded(False)
        End Try
        ' Stops the timeout on every outcome, so a late tick cannot report failure after this
        ' result.
        Timer1.Enabled = False
    End Sub

    Private Function UpdateDataTable(ByVal EneStr As String) As Boolean
        ' stage names the last step reached, for the error message.
        Dim EneStr_ok As String, FileName As String, stage As Integer
        Dim x As Short, N As Short, bl(2) As Boolean
        Try
            If EneStr.Trim = "" Then Return False
            ' Decrypts with myKey. The resulting table's TableName carries the file expiration
            ' date, which GetClientStatus reads as day-month-year.
            EneStr_ok = ENECRYPTION(EneStr, myKey, True)
            stage = 1
            dtClientList = ConvertStringToDataTable_WithoutTab(EneStr_ok)

            bl(0) = dtClientList.Columns.Contains("client_ID")
            bl(1) = dtClientList.Columns.Contains("client_serial_code")
            bl(2) = dtClientList.Rows.Count >= 1
            ' Rejects the text unless it has both key columns and at least one row.
            If Not (bl(0) And bl(1) And bl(2)) Then Return False

            FileName = dtClientList.TableName
            stage = 2
            dvClientList = dtClientList.DefaultView
            stage = 3
            ' The view is still unsorted here, so local_ID numbers the rows in the file's order,
            ' starting at 0. client_ID is rewritten from its numeric value.
            For x = 0 To dvClientList.Count - 1
                N = Val(dvClientList(x)("client_ID"))
                dvClientList(x)("client_ID") = Id_Format_INT(N)
                dvClientList(x)("local_ID") = Id_Format_INT(x)
            Next
            stage = 4
            ' Sorted by serial code, the key that DataView.Find searches in GetClientStatus.
            dvClientList.Sort = "client_serial_code ASC"
            UpdateDataTable = True
        Catch ex As Exception
            MsgBox("UpdateDataTable stage=" & stage.ToString & vbCrLf & ex.Message & vbCrLf & _
                   EneStr.Length.ToString)
            myClientsListDownloaded = False
            UpdateDataTable = False
        End Try
    End Function

    Public Property prWeb_Address() As String
        Get
            Return myWebAddress
        End Get
        Set(ByVal value As String)
            myWebAddress = value
        End Set
    End Property

    Public Property prLocalFilename() As String
        Get
            Return myLocalFilename
        End Get
        Set(ByVal value As String)
            myLocalFilename = value
            Dim Ene_Str As String = ReadLocalFile(myLocalFilename)
            ' A local file that fails the checks leaves no list, and GetClientStatus then answers
            ' Status_No_File.
            If Not UpdateDataTable(Ene_Str) Then
                dtClientList = Nothing
                dvClientList = Nothing
            End If
        End Set
    End Property

    Public Property prMainPath() As String
        Get
            Return myMainPath
        End Get
        Set(ByVal value As String)
            myMainPath = value
        End Set
    End Property

    Public Property prKey() As Integer()
        Get
            Return myKey
        End Get
        Set(ByVal value() As Integer)
            myKey = value
        End Set
    End Property

    Public Function GetClientStatus(ByVal ClientCode As String, ByRef Details As String, ByRef File_Expiration_date As Date, _
                                    ByRef Client_Expiration_date As Date, ByRef Client_ID As String, _
                                    Optional ByRef EnableDryContact As Boolean = False) As String
        ' Levels starts at 0, so a found row counts only when GetNumericValue of its status is
        ' above 0; otherwise the result stays Status_Unregistered.
        Dim myStatus As String, TmpStatus As String, Levels As Integer
        Dim Res As Integer, em As String, TmpStr As String
        Try
            Levels = 0
            TmpStatus = "Status_Unregistered"
            em = ""
            Details = ""
            If dvClientList IsNot Nothing Then
                If ClientCode.Trim <> "" Then
                    ' DataView.Find searches the sort key, so the view is sorted by serial code
                    ' before the trimmed code is looked up; Res is -1 when the code is absent.
                    dvClientList.Sort = "client_serial_code"
                    Res = dvClientList.Find(ClientCode.Trim)
                    ' File_Expiration_date is set from the list's table name even when the code is
                    ' not found.
                    File_Expiration_date = ConvertStrToDate(dtClientList.TableName, "dmy")
                    If Res >= 0 Then
                        em = dvClientList(Res)("status")
                        If GetNumericValue(em) > Levels Then
                            Levels = GetNumericValue(em)
                            TmpStatus = em
                            Client_Expiration_date = ConvertStrToDate(dvClientList(Res)("expiration_date").ToString, "dmy")
                            TmpStr = dvClientList(Res)("EnableDryContact").ToString
                            ' An empty EnableDryContact counts as False, and text that does not
                            ' convert to Boolean also gives False.
                            If TmpStr = "" Then TmpStr = "False"
                            Try
                                EnableDryContact = CType(TmpStr, Boolean)
                            Catch ex As Exception
                                EnableDryContact = False
                            End Try

                            Client_ID = dvClientList(Res)("client_ID").ToString
                            ' Details holds the status, city, name, ID and installer, one per
                            ' line.
                            Details = Details & "Status: " & em & vbCrLf
                            Details = Details + (dvClientList(Res)("client_city") + vbCrLf)
                            Details = Details + (dvClientList(Res)("client_name") + vbCrLf)
                            Details = Details + (dvClientList(Res)("client_ID") + vbCrLf)
                            Details = Details + (dvClientList(Res)("Installer_Name") + vbCrLf)
                        End If
                    End If
                End If
                myStatus = TmpStatus
            Else
                myStatus = "Status_No_File"
            End If
            Return myStatus
        Catch ex As Exception
            ' Any error shows a message and answers Status_Unregistered.
            MsgBox(ex.Message, , "GetClientStatus")
            Return "Status_Unregistered"
        End Try
    End Function

End Class
