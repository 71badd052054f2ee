''' <summary>
''' Builds client, manager and operation codes from serial strings, checks a serial against a client
''' list downloaded from the web, and keeps licence values under HKEY_CURRENT_USER\NorraTro. The
''' code builders are string transforms. The random-based ones call Rnd(-1) before Randomize(seed),
''' so the same input always gives the same code. Registry readers return a default when a value is
''' missing or reading fails, and registry writers ignore every failure. Read_Operation_Code and
''' Save_Operation_Code_On_Registry share Licenese_Operation_Code_Old, so a save writes whatever was
''' last read or assigned.
''' </summary>
Module modLicence

#Region "Const"

    ''' <summary>
    ''' Value names under the RegistryDic key.
    ''' </summary>
    Const Str_User_Name = "a12"
    Const Str_Email = "a13"
    Const Str_ManagerCode_Zmanim = "a14"
    Const Str_Operation_Code_Alarms = "a15"
    Const Str_ManagerCode_Aps = "a16"
    Friend Const Str_User_Counter = "a20"
    Friend Const Str_Special_Code = "a21"
    Friend Const Str_Password = "a22"
    Friend Const Str_MediaPath = "MediaPath"

    ''' <summary>
    ''' Every registry method here prefixes this with "HKEY_CURRENT_USER\", so all values live in
    ''' one per-user key.
    ''' </summary>
    Friend Const RegistryDic As String = "NorraTro"

#End Region

#Region "Variables"

    ''' <summary>
    ''' Empty until Read_Operation_Code fills it from value a15.
    ''' </summary>
    Friend Licenese_Operation_Code_Old As String = ""

#End Region

    Dim sc1 As New cSerialCode
    Public ccc As String = "עברת את מספר הניסיונות" & vbNewLine & "פתח את החלון מחדש ונסה שנית"

    Friend ClientCode(10) As String

    ''' <summary>
    ''' Both are replaced on every Check_Clients_List call, and the view stays sorted by "Client
    ''' Code".
    ''' </summary>
    Friend dtClientsList As DataTable
    Friend dvClientsList As DataView


    ''' <summary>
    ''' Downloads the list synchronously on each call, so a network error surfaces as an exception
    ''' from WebClient. The list is parsed with ConvertStringToDataTable_Old, and the sort on
    ''' "Client Code" is what lets DataView.Find search that column. True means a row holds exactly
    ''' this code.
    ''' </summary>
    Friend Function Check_Clients_List(ByVal sel_Serial_Code As String) As Boolean
        '"Is client exists on DB"
        Dim WC As New System.Net.WebClient

        Dim Str As String = WC.DownloadString("http://licensing.example/Clients_List.dat")
        dtClientsList = ConvertStringToDataTable_Old(Str)

        dvClientsList = dtClientsList.DefaultView
        dvClientsList.Sort = "Client Code"
        Dim pos As Int16 = dvClientsList.Find(sel_Serial_Code)
        Return pos >= 0
    End Function

    ''' <summary>
    ''' Appends the mode digit, keeps digits, replaces each Latin letter with its ASCII number,
    ''' drops everything else, then cuts or pads to 12 digits and groups them by four. Example:
    ''' "abcdef" with mode 1 becomes "ABCDEF1", then "6566676869701" (13 digits), then
    ''' "566676869701", and finally "5666-7686-9701".
    ''' </summary>
    Friend Function Change_Serial_Code_To_12_Digits(ByVal Serial_Code As String, ByVal mode As Byte) As String
        '* Add for Demo only 1 for ZA 2 for alarms
        If mode = 1 Then
            Serial_Code += "1"
        Else
            Serial_Code += "2"
        End If
        '* Add Zeros !!!
        Dim Serial_Code12 As String = ""

        Dim i As Int16
        Dim T$
        For i = 0 To Serial_Code.Length - 1
            T$ = Serial_Code(i)
            T = T.ToUpper
            Dim u As Int32 = Asc(T)
            ' Digits 48 to 57 pass through, letters 65 to 90 become two decimal digits, and
            ' spaces, dashes and other scripts vanish.
            If u >= 48 AndAlso u <= 57 Then
                Serial_Code12 &= T
            ElseIf u >= 65 AndAlso u <= 90 Then
                Serial_Code12 &= Asc(T).ToString
            Else
                Serial_Code12 &= ""
            End If
        Next

        Dim c As Int32 = Serial_Code12.Length
        If c > 12 Then
            Serial_Code12 = Right(Serial_Code12, 12)
        ElseIf c < 12 Then
            ' Short results are left-padded with the rightmost characters of this fixed digit
            ' string.
            Serial_Code12 = Right("48405371342485217640", 12 - Serial_Code12.Length) & Serial_Code12
        End If

        Dim ss As String = ""
        For k As Int16 = 0 To Serial_Code12.Length - 1
            ss &= Serial_Code12(k)
            ' Puts a dash after positions 3 and 7 but not at the end, so the result is always 14
            ' characters.
            If k Mod 4 = 3 And k < Serial_Code12.Length - 1 Then
                ss &= "-"
            End If
        Next

        Return ss

    End Function

    ''' <summary>
    ''' Uppercases the code and strips spaces and dashes before the letter conversion.
    ''' EnglishLettersToNumeric is expected to return space-separated parts, which are then joined
    ''' in pairs: parts a b c d give "ab-cd". A single part gives "".
    ''' </summary>
    Friend Function Arrange_SerialCode(ByVal Serial_Code As String) As String
        '* Upper Case
        Serial_Code = Serial_Code.ToUpper
        '* Remove spaces
        Serial_Code = Serial_Code.Replace(" ", "")
        '* Remove "-"
        Serial_Code = Serial_Code.Replace("-", "")
        '* English Letters To Number
        Serial_Code = EnglishLettersToNumeric(Serial_Code).Trim
        Dim p() As String = Split(Serial_Code, " ")

        Dim Str As String = ""
        For i As Int16 = 0 To p.Length - 2 Step 2
            Str &= p(i) & p(i + 1)
            If i <> p.Length - 2 Then
                Str &= "-"
            End If
        Next
        Return Str
    End Function

    ''' <summary>
    ''' Shifts each character's code by the offset in x at the same index. An empty input is
    ''' replaced by a fixed 23-character string. Input longer than x's 23 entries makes x(i) throw.
    ''' Example: "A" gives 65 + 10 = 75, which is "K".
    ''' </summary>
    Friend Function String_To_Code(ByVal Serial_Number As String) As String
        '££££££££££££££££££  Ok !!!!  £££££££££££££££££
        Dim I16 As Short = 0
        If Serial_Number.Length = 0 Then Serial_Number = "2424q245#4a!sd356345ads"

        Dim x() As Int16 = {10, 21, 1, -4, 56, 15, 7, -9, 6, 48, 0, -2, 1, 4, 46, -5, 7, -49, 6, 8, 82, -12, 25}

        Dim StrTemp As String = ""
        Dim i As Int16
        For i = 0 To Serial_Number.Length - 1 Step 1
            I16 = Asc(Serial_Number(i))
            Try : Catch ex As Exception : ex = ex : End Try
            StrTemp &= ChrW(I16 + x(i))
        Next

        Return StrTemp

    End Function

    ''' <summary>
    ''' The seed S is the sum of each character code raised to the power -4. Rnd(-1) resets the
    ''' generator before Randomize(S), so equal strings always yield equal codes. The result is four
    ''' groups of five characters from Letters, separated by spaces and lowercased, 23 characters in
    ''' all.
    ''' </summary>
    Friend Function Create_Client_Code_20_Letters(ByVal Str As String) As String
        '* Create from a string 20 English letters

        Dim Letters As String = "ABCDEFGHIKLMNOPQRSTUVXYZ123456789"
        Dim Code_String_Length As Int16 = Letters.Length - 1
        Dim Serial_Code As String = ""

        Dim S As Single = 0
        Dim rnd1 As Double
        Dim M As Int16, j As Int16, M_Total As Int16
        For M = 0 To Str.Length - 1
            S = S + (Asc(Str(M))) ^ -4
        Next


        rnd1 = Rnd(-1)
        Randomize(S)
        For M = 1 To 4
            For j = 1 To 5
                ' Code_String_Length is 32, and CInt rounds, so indexes run from 0 to 32 and stay
                ' inside Letters.
                M_Total = CInt(Code_String_Length * Rnd())
                Serial_Code &= Letters(M_Total)
            Next j
            If M < 4 Then
                Serial_Code &= " "
            End If
        Next M
        Return Serial_Code.ToLower
    End Function

    ''' <summary>
    ''' Needs at least three dash-separated parts, or Arr(n) throws. A part that is not numeric
    ''' gives Val 0. Each seeded Rnd() becomes one four-digit group, giving "dddd-dddd-dddd", and
    ''' the one Rnd(-1) reset makes the result repeat for the same input.
    ''' </summary>
    Friend Function Create_Operation_Code_12_Digits(ByVal Str As String) As String
        'Enter a string and get a unique operation code for this string
        Dim Arr() As String
        Dim n As Int16
        Dim Code As String = ""
        Str = Str.Trim
        Arr = Str.Split(New Char() {"-"c})
        Dim rnd1 As Double = Rnd(-1)
        For n = 0 To 2
            Randomize(Val(Arr(n)) * 1.234567103)
            Code &= Format(Rnd() * 10000, "0000")
            If n <> 2 Then
                Code &= "-"
            End If
        Next
        Return Code
    End Function

    ''' <summary>
    ''' Keeps spaces and maps every other character to Letters((Asc + x(index Mod 26)) Mod 32), then
    ''' lowercases the result. Example: "a" at position 0 gives (97 + 10) Mod 32 = 11, which is "M",
    ''' returned as "m".
    ''' </summary>
    Friend Function Translate_Client_Code_to_Manager_Code(ByVal Client_Code As String) As String
        Dim Letters As String = "ABCDEFGHIKLMNOPQRSTUVXYZ123456789"
        Dim Code_String_Length As Int16 = Letters.Length - 1
        Dim Manager_Code As String = ""
        Dim x() As Int16 = {10, 21, 1, 4, 56, 15, 7, 9, 6, 48, 0, 2, 1, 4, 46, 5, 7, 49, 6, 8, 82, 12, 25, 28, 34, 24, 4}
        Dim jj As Int16
        Dim AscL, i As Int16
        For jj = 0 To Client_Code.Length - 1
            If Client_Code(jj) = " " Then
                Manager_Code &= " "
            Else
                AscL = Asc(Client_Code(jj))
                i = jj Mod (x.Length - 1)
                AscL = (AscL + x(i)) Mod (Letters.Length - 1)
                Manager_Code &= Letters(AscL)
            End If
        Next
        Return Manager_Code.ToLower
    End Function

    ''' <summary>
    ''' Each character fills three decimal places: "AB" gives 65 + 66 × 0.001 = 65.066. Because
    ''' Single holds about seven significant digits, only the first few characters change the
    ''' result. A blank input is replaced by a fixed string.
    ''' </summary>
    Friend Function Convert_String_To_Single(ByVal Str As String) As Single
        Dim Average As Single = 0
        If Str.ToString.Trim = "" Then
            Str = "asdfxcvxbrteyrtu"
        End If
        Str = Str.Trim
        Dim ij As Int16
        For ij = 0 To Str.Length - 1
            Average += Asc(Str(ij)) * 10 ^ (-ij * 3)
        Next
        Return Average
    End Function

#Region "Registry"

    ''' <summary>
    ''' Reads value a15, and a missing value yields the default "".
    ''' </summary>
    Friend Sub Read_Operation_Code()
        With My.Computer.Registry
            Dim sRet As String = ""
            Licenese_Operation_Code_Old = CStr(.GetValue("HKEY_CURRENT_USER\" & RegistryDic, Str_Operation_Code_Alarms, sRet))
        End With
    End Sub

    Friend Sub Save_Operation_Code_On_Registry()
        'Save the operation code to the Registry.
        With My.Computer.Registry
            .SetValue("HKEY_CURRENT_USER\" & RegistryDic, Str_Operation_Code_Alarms, Licenese_Operation_Code_Old)
        End With
    End Sub

    ''' <summary>
    ''' A missing value reads as "", and Val turns that into 0. Any exception also gives 0.
    ''' </summary>
    Friend Function Read_Warning_Counter() As Int32
        '* 'Read Warning_Counter From Registry !!!
        Dim sRet As String = ""
        Dim Warning_Counter As Int32
        'Try catch is for the installation so that it will not raise a message
        Try
            With My.Computer.Registry
                sRet = ""
                Warning_Counter = CInt(Val(.GetValue("HKEY_CURRENT_USER\" & RegistryDic, Str_User_Counter, sRet)))
            End With
        Catch ex As Exception
            Warning_Counter = 0
        End Try
        Return Warning_Counter
    End Function

    ''' <summary>
    ''' Returns "XXXXXX" when the value is missing or the read throws. Read_Registry_Password works
    ''' the same way.
    ''' </summary>
    Friend Function Read_Special_Code() As String
        Dim sRet As String = "XXXXXX"
        Try
            With My.Computer.Registry
                Return CStr(.GetValue("HKEY_CURRENT_USER\" & RegistryDic, Str_Special_Code, sRet))
            End With
        Catch ex As Exception
            Return sRet
        End Try
    End Function

    Friend Function Read_Registry_Password() As String
        Dim sRet As String = "XXXXXX"
        Try
            With My.Computer.Registry
                Return CStr(.GetValue("HKEY_CURRENT_USER\" & RegistryDic, Str_Password, sRet))
            End With
        Catch ex As Exception
            Return sRet
        End Try
    End Function

    Friend Function Read_Media_Path() As String
        ' The default depends on MainPath being set before this call.
        Dim sRet As String = modMain.MainPath & "Media\"
        Try
            With My.Computer.Registry
                Return CStr(.GetValue("HKEY_CURRENT_USER\" & RegistryDic, Str_MediaPath, sRet))
            End With
        Catch ex As Exception
            Return sRet
        End Try
    End Function
    ''' <summary>
    ''' This and the following save routines swallow every error, so the caller is never told that a
    ''' write failed.
    ''' </summary>
    Friend Sub Save_Media_Path(ByVal MediaPath As String)
        'Save to the Registry.
        Try
            With My.Computer.Registry
                .SetValue("HKEY_CURRENT_USER\" & RegistryDic, Str_MediaPath, MediaPath)
            End With
        Catch ex As Exception
        End Try
    End Sub

    Friend Sub Save_Special_Code(ByVal Special_Code As String)
        'Save to the Registry.
        Try
            With My.Computer.Registry
                .SetValue("HKEY_CURRENT_USER\" & RegistryDic, Str_Special_Code, Special_Code)
            End With
        Catch ex As Exception
        End Try
    End Sub
    Friend Sub Save_Warning_Counter_On_Registry(ByVal Warning_Counter As Int32)
        'Save Warning_Counter to the Registry.
        Try
            With My.Computer.Registry
                ' Passing an Int32 stores a DWORD, which Read_Warning_Counter turns back into a
                ' number through Val.
                .SetValue("HKEY_CURRENT_USER\" & RegistryDic, Str_User_Counter, Warning_Counter)
            End With
        Catch ex As Exception
        End Try
    End Sub

    Friend Sub Save_Password_On_Registry(ByVal Password As String)
        'Save Password to the Registry.
        Try
            With My.Computer.Registry
                .SetValue("HKEY_CURRENT_USER\" & RegistryDic, Str_Password, Password)
            End With
        Catch ex As Exception
        End Try
    End Sub

    Public Function GetWindowsUserName() As String
        Return System.Windows.Forms.SystemInformation.UserName
    End Function
#End Region

End Module
