''' <summary>
''' Holds one shared translation table loaded from an embedded text resource, and returns display
''' strings by key for language codes 0, 1 and 2, read from the English, Hebrew and Arabic columns.
''' InsertDictionary must run before either SelectValue overload, because both query DtDictionary.
''' The single-key overload marks a missing key with a per-language prefix. The ParamArray overload
''' joins several looked-up keys and copies newlines as they are. MsgBoxStyle_Fun adds the
''' right-to-left layout flags for codes 1 and 2.
''' </summary>
Public Class cDictionary
    Public Shared DtDictionary As DataTable
    Public Shared Function MsgBoxStyle_Fun(ByVal SelMsgBoxStyle As MsgBoxStyle, _
                                           ByVal SelInterfaceLanguage As Byte) _
                                           As Integer
        Select Case SelInterfaceLanguage
            Case Is = 1, 2
                '1048576 -Right to Left msgbOX
                '524288 - Right Justify MsgBox
                MsgBoxStyle_Fun = CInt(1048576) + SelMsgBoxStyle + CInt(524288)
            Case Else
                MsgBoxStyle_Fun = SelMsgBoxStyle
        End Select
    End Function
    Public Shared Sub InsertDictionary()
        Dim Dictionary As String = My.Resources.Dictionary
        DtDictionary = ConvertSimpleTextToDataTable(Dictionary)
    End Sub
    Public Shared Function SelectValue(ByVal Key As String, _
                                       ByVal lang As Byte) As String
        Dim FndRows() As DataRow
        Dim TmpStr As String = ""
        ' A key containing an apostrophe is returned as given rather than placed inside the quoted
        ' filter literal.
        If Key.Contains("'") Then
            SelectValue = Key
            Exit Function
        End If
        Key = Key.Trim
        FndRows = DtDictionary.Select("Key='" & Key & "'")
        ' A missing key gets a language marker, so "Save" with code 0 gives "E_Save".
        If FndRows.Length = 0 Then
            Select Case lang
                Case 1
                    TmpStr = "ע" & "_" & Key
                Case 0
                    TmpStr = "E" & "_" & Key
                Case 2
                    TmpStr = "ع" & "_" & Key
                Case Else
                    TmpStr = "?" & "_" & Key
            End Select
        Else
            Select Case lang
                Case 1
                    TmpStr = FndRows(0)("Hebrew")
                Case 0
                    TmpStr = FndRows(0)("English")
                Case 2
                    TmpStr = FndRows(0)("Arabic")
                ' A found row with an unknown code yields the trimmed key itself.
                Case Else
                    TmpStr = Key
            End Select
        End If
        Return TmpStr
    End Function
    Public Shared Function SelectValue(ByVal lang As Byte, _
                                      ByVal ParamArray Key() As String) _
                                       As String
        Dim TmpStr As String = ""
        Select Case lang
            Case 1
                ' Keys are joined in the given order with no separator; a key missing from the
                ' table is copied as is.
                For Each K As String In Key
                    If K = vbNewLine Then
                        TmpStr = TmpStr & vbNewLine
                    Else
                        Dim FndRows() As DataRow = _
                        DtDictionary.Select("Key='" & Replace(K, "'", "''") & "'")
                        If FndRows.Length = 0 Then
                            TmpStr = TmpStr & K
                        Else
                            TmpStr = TmpStr & FndRows(0)("Hebrew").ToString
                        End If
                    End If
                Next
            Case 0
                ' Codes 0 and 2 walk keys from last to first, and English puts a space before each
                ' piece, so missing keys ("A","B") give " B A".
                For I As Integer = Key.Length - 1 To 0 Step -1
                    If Key(I) = vbNewLine Then
                        TmpStr = TmpStr & vbNewLine
                    Else
                        Dim FndRows() As DataRow = _
                        DtDictionary.Select("Key='" & Replace(Key(I), "'", "''") & "'")
                        If FndRows.Length = 0 Then
                            TmpStr = TmpStr & " " & Key(I)
                        Else
                            TmpStr += " " + FndRows(0)("English")
                        End If
                    End If
                Next
            Case 2
                For I As Integer = Key.Length - 1 To 0 Step -1
                    If Key(I) = vbNewLine Then
                        TmpStr = TmpStr & vbNewLine
                    Else
                        Dim FndRows() As DataRow = _
                        DtDictionary.Select("Key='" & Replace(Key(I), "'", "''") & "'")
                        If FndRows.Length = 0 Then
                            TmpStr = TmpStr & Key(I)
                        Else
                            TmpStr = TmpStr & FndRows(0)("Arabic").ToString
                        End If
                    End If
                Next
            ' Other codes join the keys unchanged, without any lookup.
            Case Else
                For Each K As String In Key
                    TmpStr = TmpStr & K
                Next
        End Select
        Return TmpStr
    End Function
End Class
