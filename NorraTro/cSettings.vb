''' <summary>
''' The program's settings (ModPro.pSettings). Setting.txt keeps them as a one-row table text
''' (ModFiles), a column per field named after it; a field the file lacks keeps its default.
''' </summary>
Public Class cSettings
    Public HolidaysFilename As String = "המגזר היהודי.hol"
    Public sel_Calendar_Type As String = "Hebrew"
    Public AudioDeviceName As String = ""
    Public ManuelFileName As String = ""
    Public AlarmSoundFileName As String = ""
    Public AlarmTestAddress As String = ""
    Public AlarmYishuv As String = ""
    Public CheckWebState As String = CheckWeb_None
    Public Areas_Names As String = "1!@!2!@!3!@!4!@!5!@!6"
    Public SelMusicDir As String = ""
    Public Support_Phone As String = ""
    Public CityName As String = ""
    Public ClientName As String = ""
    Public ClientState As String = ""
    Public ContactName As String = ""
    Public MailAddress As String = ""
    Public PhoneNum As String = ""
    Public Comments As String = ""
    Public InterfaceLanguage As Byte = cLanguage.Hebrew
    Public SecondsSum As Integer = 0
    Public AudioDeviceIndex As Integer = 0
    Public ProtocolIndex As Integer = -1
    Public SplitterDistance As Integer = 0
    Public Unique_Media_Path As Boolean = True
    Public ErevChagAsErevShabt As Boolean = False
    Public ShowCalendar As Boolean = True
    Public Is_Jewish As Boolean = True
    Public Is_Hide As Boolean = False
    Public ShowRestartBtn As Boolean = False

    Public Sub SaveSettings(ByVal FileName As String)
        Dim Fields() As Reflection.FieldInfo = Me.GetType.GetFields
        Dim DT As New DataTable("Settings")
        For Each F As Reflection.FieldInfo In Fields
            DT.Columns.Add(F.Name, F.FieldType)
        Next
        DT.Rows.Add(Fields.Select(Function(F) F.GetValue(Me)).ToArray)
        SaveSimpleDataTable(FileName, DT)
    End Sub

    Public Sub LoadSettings(ByVal FileName As String)
        Dim DT As DataTable = Nothing
        ' A file edited by hand may end its lines in LF alone; the table text splits on CrLf.
        Dim Text As String = OpenUnicodeTextFile(FileName)
        If Text <> "" Then DT = ConvertTextToDataTable(Text.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf))
        If DT Is Nothing OrElse DT.Rows.Count = 0 Then Exit Sub
        For Each F As Reflection.FieldInfo In Me.GetType.GetFields
            If DT.Columns.Contains(F.Name) Then
                ' The table text stores "" as an empty cell, which reads back as DBNull.
                If Not IsDBNull(DT.Rows(0)(F.Name)) Then
                    F.SetValue(Me, DT.Rows(0)(F.Name))
                ElseIf F.FieldType Is GetType(String) Then
                    F.SetValue(Me, "")
                End If
            End If
        Next
    End Sub
End Class
