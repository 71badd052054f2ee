Imports System.Net
Module modNewVersion
    Const DownloadsDir As String = "Downloads\"

    ''' <summary>
    ''' Requests the file with a GET and returns the response's Last-Modified time. Any failure,
    ''' such as a network error or a missing file, returns the fixed fallback date instead, so
    ''' callers always get a value.
    ''' </summary>
    Friend Function GetVersionDate(ByVal FileName As String) As Date
        Try : Dim myHttpWebRequest As HttpWebRequest = HttpWebRequest.Create(FileName)
            myHttpWebRequest.Credentials = New System.Net.NetworkCredential
            myHttpWebRequest.Method = "GET"
            Using myHttpWebResponse As HttpWebResponse = myHttpWebRequest.GetResponse()
                Return myHttpWebResponse.LastModified
            End Using
        Catch ex As Exception : Dim d1 As New Date(2000, 1, 1) : Return d1
        End Try
    End Function


    Friend Sub DownloadNewFiles()
        Try : Dim UpdateProgramName As String = ""
            ' VB array bounds are inclusive, so ff(NOfFiles) holds four names and the loop below
            ' downloads indexes 0 through 3.
            Const NOfFiles As Int16 = 3
            Dim ff(NOfFiles) As String : ff(0) = "****" : ff(1) = "cls_Check_Client_Status.dll" : ff(2) = "Proj_Get_IA_Data.dll" : ff(3) = "UpdateProgram.exe"
            ' Only the source folder and the first file name depend on the program kind. A kind
            ' that matches no case leaves the base address empty.
            Select Case Prog_Kind
                Case "Alarm_IL" : UpdateProgramName = "https://www.product-updates.example/storage/updateFiles/" : ff(0) = "NorraTro.exe"
                Case "Alarm_Puzzle" : UpdateProgramName = "https://www.product-updates.example/storage/updateFiles/" : ff(0) = "NorraTro.exe"
                Case "Alarm_Pub", "Alarm_Doe" : UpdateProgramName = "https://www.school-updates.example/storage/updateFiles/" : ff(0) = "SollaNia.exe"
            End Select


            For t As Int16 = 0 To NOfFiles
                DownloadFile_To(UpdateProgramName & ff(t), MainPath & DownloadsDir & ff(t), True, 20000)
            Next t

        Catch ex As Exception : MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True if any .exe or .dll in the application folder has a same-named copy in the
    ''' Downloads subfolder that was created later. A missing copy reports the earliest possible
    ''' file time, so it never counts as newer.
    ''' </summary>
    Public Function Check_if_files_are_newer() As Boolean
        Dim iNewFilesQ As Boolean = False
        Dim CurrentDir As String = My.Application.Info.DirectoryPath & "\"
        Dim di As New IO.DirectoryInfo(CurrentDir)
        Dim aryFi As IO.FileInfo() = di.GetFiles()
        Dim ch As String
        Dim fi1 As IO.FileInfo
        For t As Short = 0 To aryFi.Length - 1
            ch = aryFi(t).Extension.ToLower
            If ch = ".exe" Or ch = ".dll" Then
                fi1 = New IO.FileInfo(CurrentDir & DownloadsDir & aryFi(t).Name)
                iNewFilesQ = iNewFilesQ Or fi1.CreationTimeUtc > aryFi(t).CreationTimeUtc
                If iNewFilesQ Then iNewFilesQ = iNewFilesQ
            End If
        Next
        Return iNewFilesQ
    End Function

End Module
