''' <summary>
''' Turns a text into a fixed-length string of digits or characters by repeating it and mixing each
''' character code with a small table, and checks an entered password by comparing its digit form
''' with a built-in list. Check_Password calls User_Name_String_To_Number and sets the module-level
''' Password_Is_True and Dll_Licence_Stage, which other code reads after the call.
''' </summary>
Module modSecurity
    Friend Function User_Name_String_To_Number(ByVal Username As String) As Long
        '==================================================================================
        '  Should not result in Overflow
        '==================================================================================

        If Len(Username) = 0 Then Username = "24242454356345*"
        ' Doubling until there are at least 20 characters makes sure the cut to 16 below always
        ' has enough text; for example "abc" grows to 24 characters.
        Do Until Len(Username) >= 20
            Username = Username + Username
        Loop

        Username = Mid(Username, 1, 16)
        Dim ScrambleSet() As Byte = {0, 2, 1, 4, 6, 5, 7, 9, 6, 8, 0, 2, 1, 4, 6, 5, 7, 9, 6, 8, 2}

        Dim i As Short
        Dim ResultString As String = ""
        For i = 1 To Len(Username)
            Dim BaseMul As Short = 0
            BaseMul = Asc(Mid(Username, i, 1))
            ' Each character becomes one digit from 0 to 9, so 16 digits always fit in a Long.
            ResultString = ResultString + Chr(48 + (BaseMul + ScrambleSet(i)) Mod 10)
        Next
        ' CLng drops leading zeros, so the number can have fewer than 16 digits.
        Return CLng(ResultString)
    End Function
    Public Function UserNameToPassword(ByVal Username As String) As String
        '==================================================================================
        '  Should not result in Overflow
        '==================================================================================
        Dim BaseMul As Short
        Dim BaseMul2 As Short
        BaseMul2 = 0

        If Len(Username) = 0 Then Username = "24242454356345*"
        Do Until Len(Username) >= 20
            Username = Username + Username
        Loop

        Username = Mid(Username, 1, 20)
        Dim Scrambleset() As Byte = {&H15, &H2D, &H22, &H2E, &H57, &H65, &H75, &HDF, &HF2, &HFF}
        Dim i As Short
        Dim ResultString As String = ""
        ' Characters are taken in pairs, so the 20 characters give 10 output characters.
        For i = 1 To Len(Username) Step 2
            BaseMul = Asc(Mid(Username, i, 1))
            Try
                BaseMul2 = Asc(Mid(Username, i + 1, 1))
            Catch ex As Exception
            End Try
            ' Mod 74 keeps the code between 47 and 120; i / 2 is a Double that is rounded when
            ' used as an index, so i = 1 gives 0.5 and reads entry 0.
            ResultString = ResultString + Chr(47 + (BaseMul + BaseMul2 + Scrambleset((i / 2 Mod 9))) Mod 74)
        Next
        Return (ResultString)
    End Function

    Friend Sub Check_Password(ByVal Password As String)
        Dim Passwords(7) As Long

        Passwords(0) = 2507943301229367
        Passwords(1) = 1998075765407092
        Passwords(2) = 7646223881809107
        Passwords(3) = 8178799400002250
        Passwords(4) = 1930196416003441
        Passwords(5) = 5010121771755110
        Passwords(6) = 2224708648004735
        Passwords(7) = 5851120537399118

        Dim i As Short
        ' Starting at False means a failed check clears an earlier success.
        Password_Is_True = False
        For i = 0 To Passwords.Length - 1
            If Passwords(i) = User_Name_String_To_Number(Password) Then
                Password_Is_True = True
                Select Case i
                    Case 0
                        Dll_Licence_Stage = 2
                    Case 1
                        Dll_Licence_Stage = 2
                    Case 2
                        Dll_Licence_Stage = 2
                    Case 3
                        Dll_Licence_Stage = 2
                    Case 4
                        Dll_Licence_Stage = 2
                    Case 5
                        Dll_Licence_Stage = 2
                        ' Entries 5 and 6 only count before a fixed cutoff date; after it, a match
                        ' still sets the stage but leaves Password_Is_True False.
                        If Now > #10/31/2010# Then Password_Is_True = False
                    Case 6
                        Dll_Licence_Stage = 2
                        If Now > #4/30/2011# Then Password_Is_True = False
                    Case 7
                        Dll_Licence_Stage = 2
                End Select
                ' Only the first matching entry is used.
                Exit For
            End If
        Next
    End Sub

End Module
