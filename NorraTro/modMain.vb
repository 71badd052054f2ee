Imports NorraTro.CSS
Imports cls_Check_Client_Status
Imports cYishuvimAreas

''' <summary>
''' Holds program-wide state and helpers: the audio source table, the BASS output device list,
''' message boxes, font and language layout, paths and packed area names. Update_Audio_Devices
''' rebuilds AudioDeviceArr, AudioDeviceEnable and AudioDeviceEnableCount. GetAudioIndexByName and
''' Audio_Device_Exist read those arrays, so an update must run first, and Audio_Device_Exist does
''' this itself. OpenAudioSourcesFile loads or creates dtAudioSources and builds
''' dvAudioSourcesEnable over it. showMsg and showMsgOkCancel reuse the default frmMsgBox instance,
''' the first modeless and the second modal. GetAllAreasNames and GetAreaName pack and unpack area
''' names using "!@!".
''' </summary>
Module modMain

#Region "Const Variables"

    Friend Const pss As String = "CHANGE_ME_PASSWORD"

    Public Const FileNameLastRestart As String = "LastRestart.txt"
    Public Const DirNameGeneralData As String = "GeneralData\"
    Public Const DirNameMedia As String = "Media\"

    Friend Const UserAlarm_On As String = "On"
    Friend Const UserAlarm_Off As String = "Off"
    Friend UserAlarmState As String

    Public bsp As cBassPlayer

    Friend Const WebInfoFileName As String = "WebInfo.txt"

#End Region

#Region "Variables"

    Friend ClientStatus1 As ClientStatusRequest

    Friend SecondsForCheck As Int32

    Friend Licence_Must_Check As Boolean
    Friend Device_Is_Enable_Show_Alarm As Boolean

    Friend Last_Selected_Device_Is_Enable As Boolean
    Friend Last_Audio_State As Byte
#End Region

#Region "General"

    Friend frm_Options_Visible As Boolean

#End Region

#Region "Audio State Types"

    ''' <summary>
    ''' Values 0 to 5 match the six rows OpenAudioSourcesFile creates. AudioState_Editing (6) has no
    ''' default row.
    ''' </summary>
    Public Const AudioState_Bell As Byte = 0
    Public Const AudioState_Microphone As Byte = 1
    Public Const AudioState_EmergencySound As Byte = 2
    Public Const AudioState_UserAlarm As Byte = 3
    Public Const AudioState_MusicDir As Byte = 4
    Public Const AudioState_Siren As Byte = 5
    Public Const AudioState_Editing As Byte = 6

    Public Const SongsFilename As String = "SongsFilename.txt"

#End Region

#Region "Audio Sources and Devices"

    ''' <summary>
    ''' Row n (ID n) is the source of AudioState n: Name, Volume (0 to 100) and the columns "0" to
    ''' "5", one per area named in pSettings.Areas_Names. dvAudioSourcesEnable keeps the ID order.
    ''' </summary>
    Public dtAudioSources As DataTable
    Public dvAudioSourcesEnable As DataView

    Friend Selected_Device_Is_Enable As Boolean
    ''' <summary>
    ''' BASS output devices from device 1 on (device 0 is "No sound"): entry i is BASS device i + 1,
    ''' the index cBassPlayer.prAudioDeviceIndex takes.
    ''' </summary>
    Public AudioDeviceArr() As String
    ''' <summary>
    ''' Parallel to AudioDeviceArr. AudioDeviceEnableCount counts its True entries, and all three
    ''' are rebuilt together.
    ''' </summary>
    Public AudioDeviceEnable() As Boolean
    Public AudioDeviceEnableCount As Integer

    ''' <summary>
    ''' A missing or empty file is created with the six sources at volume 100 in every area.
    ''' </summary>
    Public Sub OpenAudioSourcesFile(ByVal FileName As String)
        Dim DT As DataTable = Nothing
        OpenSimpleDataTable(FileName, DT)
        ' OpenSimpleDataTable leaves DT as Nothing when the file is missing or empty, which
        ' triggers the default table.
        If DT Is Nothing Then
            DT = New DataTable("AudioSources")
            DT.Columns.Add("ID", GetType(Int16))
            DT.Columns.Add("Name", GetType(String))
            DT.Columns.Add("Volume", GetType(Int32))
            For i As Short = 0 To 5
                DT.Columns.Add(i.ToString, GetType(Boolean))
            Next
            For Each Name As String In {"צלצול", "מיקרופון", "חירום", "צלצול ידני", "נגן מוסיקה", "התרעות"}
                ' The ID is the row count before adding, so the six names get IDs 0 to 5 in order.
                ' Volume is 100 and all six area flags are set.
                DT.Rows.Add(DT.Rows.Count, Name, 100, True, True, True, True, True, True)
            Next
            ' Creates the folder first, so the save works on a fresh install.
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(FileName))
            SaveAudioSourcesFile(FileName, DT)
        End If
        dtAudioSources = DT
        ' Rebuilt over the new table, so the view never points at a table that was replaced.
        dvAudioSourcesEnable = New DataView(dtAudioSources, "", "ID", DataViewRowState.CurrentRows)
    End Sub

    Public Sub SaveAudioSourcesFile(ByVal FileName As String, ByVal dt As DataTable)
        SaveSimpleDataTable(FileName, dt)
    End Sub

    ''' <summary>
    ''' With no device chosen yet, the system's default device becomes the chosen one.
    ''' </summary>
    Public Sub Update_Audio_Devices()
        Dim info As New Un4seen.Bass.BASS_DEVICEINFO()
        ' The BASS count includes device 0, "No sound", which is skipped. With devices 0 to 2,
        ' Count is 2 and entries 0 and 1 hold devices 1 and 2. With only device 0, ReDim(-1) makes
        ' empty arrays.
        Dim Count As Integer = Un4seen.Bass.Bass.BASS_GetDeviceCount() - 1
        ReDim AudioDeviceArr(Count - 1)
        ReDim AudioDeviceEnable(Count - 1)
        AudioDeviceEnableCount = 0
        For i As Integer = 0 To Count - 1
            ' If info cannot be read, the entry stays Nothing and disabled.
            If Un4seen.Bass.Bass.BASS_GetDeviceInfo(i + 1, info) Then
                AudioDeviceArr(i) = info.name
                AudioDeviceEnable(i) = info.IsEnabled
                If info.IsEnabled Then AudioDeviceEnableCount += 1
                If info.IsDefault And pSettings.AudioDeviceName = "" Then pSettings.AudioDeviceName = info.name
            End If
        Next
    End Sub

    ''' <summary>
    ''' Refreshes the device list and tells whether Name is an enabled device. When it is not and
    ''' ShowAlarm is set, a message says so.
    ''' </summary>
    Public Function Audio_Device_Exist(ByVal Name As String, ByVal ShowAlarm As Boolean) As Boolean
        Update_Audio_Devices()
        Dim i As Integer = GetAudioIndexByName(Name)
        ' AndAlso keeps the index -1 from reaching AudioDeviceEnable when the name is not found.
        Audio_Device_Exist = i >= 0 AndAlso AudioDeviceEnable(i)
        If ShowAlarm And Not Audio_Device_Exist Then
            showMsg(cDictionary.SelectValue("אין התקני שמע זמינים", pSettings.InterfaceLanguage), pSettings.InterfaceLanguage, Name)
        End If
    End Function

    ''' <summary>
    ''' The index of Name in AudioDeviceArr, or -1.
    ''' </summary>
    Public Function GetAudioIndexByName(ByVal Name As String) As Integer
        ' Array.IndexOf matches exactly and is case-sensitive.
        Return Array.IndexOf(AudioDeviceArr, Name)
    End Function

#End Region

#Region "General Data - CountryTypes"

    Public Function GetlblInformationText(ByVal InterfaceLanguage As Byte) As String
        ' Removes ".hol" in three casings only, then wraps the name in an ASCII quote on the left
        ' and a different quote character on the right.
        Return cDictionary.SelectValue("החופשות לפי קובץ", InterfaceLanguage) & """" _
            & ModPro.pSettings.HolidaysFilename.Replace(".hol", "").Replace(".HOL", "").Replace(".Hol", "") _
            & "״"

    End Function

#End Region

    ''' <summary>
    ''' Runs seconds × 100 + 1 sleeps of 10 ms, so 2 seconds is about 2.01 s. DoEvents keeps the UI
    ''' pumping meanwhile, which means other handlers can run during the wait. A negative value
    ''' returns at once.
    ''' </summary>
    Friend Sub Wait_Seconds(ByVal seconds As Int32)
        Dim I32 As Int32
        For I32 = 0 To seconds * 100
            Threading.Thread.Sleep(10)
            Application.DoEvents()
        Next
    End Sub

#Region "Change Font Name"

    ''' <summary>
    ''' Walks only three levels of nested controls, so deeper children keep their font. The new
    ''' Font(name, size) uses the regular style, and each size is multiplied by Enlarge: 10 pt with
    ''' 1.2 becomes 12 pt.
    ''' </summary>
    Friend Sub changeFontName(ByVal selFontName As String, ByVal Enlarge As Single, ByVal frm As Form)
        For Each Ctrl As Control In frm.Controls
            Ctrl.Font = New Font(selFontName, Ctrl.Font.Size * Enlarge)
            Try
                For Each Ctrl2 As Control In Ctrl.Controls
                    Ctrl2.Font = New Font(selFontName, Ctrl2.Font.Size * Enlarge)
                    Try
                        For Each Ctrl3 As Control In Ctrl2.Controls
                            Ctrl3.Font = New Font(selFontName, Ctrl3.Font.Size * Enlarge)
                        Next
                    Catch ex As Exception
                    End Try
                Next
            Catch ex As Exception
            End Try

        Next
    End Sub

    Friend Sub changeFontName(ByVal selFontName As String, ByVal Enlarge As Single, ByVal ts As ToolStrip)
        '* מין כזה למעבר על כל התת כפתורים והתת תת כפתורים, 
        '* Dropdown. כשהמשתנה מסוג כפתור שהוא או dropdownbutton
        Dim ts1 As Object
        ' Handles only top-level items. Each item is late-bound through Object, and an item that
        ' fails is skipped.
        For Each ts1 In ts.Items
            Try
                ts1.Font = New Font(selFontName, ts1.Font.Size * Enlarge)
            Catch ex As Exception
                ex = ex
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Lays a control and its tool strip out as ucMain does for languages 0 to 2: Hebrew and Arabic
    ''' right to left, Arabic in its own font. Any other value changes nothing.
    ''' </summary>
    Friend Sub SetLanguageLayout(ByVal UC As UserControl, ByVal ts As ToolStrip, ByVal Lang As Byte)
        If Lang > 2 Then Exit Sub
        Dim FontName As String = If(Lang = 2, "Sakkal majalla", "Arial")
        UC.RightToLeft = If(Lang = 0, RightToLeft.No, RightToLeft.Yes)
        ' Enlarge 1 keeps every size and changes only the typeface.
        changeFontName(FontName, 1, UC)
        changeFontName(FontName, 1, ts)
    End Sub

    ''' <summary>
    ''' Same three-level walk as the Form overload.
    ''' </summary>
    Friend Sub changeFontName(ByVal selFontName As String, ByVal Enlarge As Single, ByVal UC As UserControl)
        For Each Ctrl As Control In UC.Controls
            Ctrl.Font = New Font(selFontName, Ctrl.Font.Size * Enlarge)
            Try
                For Each Ctrl2 As Control In Ctrl.Controls
                    Ctrl2.Font = New Font(selFontName, Ctrl2.Font.Size * Enlarge)
                    Try
                        For Each Ctrl3 As Control In Ctrl2.Controls
                            Ctrl3.Font = New Font(selFontName, Ctrl3.Font.Size * Enlarge)
                        Next
                    Catch ex As Exception
                    End Try
                Next
            Catch ex As Exception
            End Try

        Next
    End Sub

#End Region

#Region "MsgBox"

    Function showMsgOkCancel(ByVal Str As String, ByVal Lang As Byte, ByVal Title As String) As Boolean
        '*  MsgBox
        Dim Frm As frmMsgBox = frmMsgBox
        Frm.btnCancel.Visible = True
        ' Centers both buttons as a pair with a 30 px gap. With a form width of 400 and buttons 75
        ' wide, OK sits at 110 and Cancel at 215.
        Frm.btnOK.Left = ((Frm.Width - Frm.btnOK.Width - 30 - Frm.btnCancel.Width) / 2)
        Frm.btnCancel.Left = Frm.btnOK.Left + Frm.btnOK.Width + 30
        Frm.btnOK.Text = cDictionary.SelectValue("אשר", Lang)
        Frm.btnCancel.Text = cDictionary.SelectValue("בטל", Lang)
        ' Only Lang 1 switches to right-to-left layout.
        Select Case Lang
            Case 1
                Frm.RightToLeftLayout = True
                Frm.Label1.RightToLeft = Windows.Forms.RightToLeft.Yes
            Case Else
                Frm.RightToLeftLayout = False
                Frm.Label1.RightToLeft = Windows.Forms.RightToLeft.No
        End Select
        Frm.Label1.Text = Str
        Frm.Text = Title
        ' ShowDialog throws on a form that is already visible, which is how showMsg leaves the
        ' shared instance.
        Frm.Visible = False
        Frm.ShowDialog()
        ' prExitOK is read after the modal dialog closes.
        Return Frm.prExitOK
    End Function

    Public Sub showMsg(ByVal Str As String, ByVal Lang As Byte, ByVal Title As String)
        '*  MsgBox
        If dtEvents IsNot Nothing Then
            dtEvents.AcceptChanges()
        End If
        Dim frm As frmMsgBox = frmMsgBox
        With frm
            .btnCancel.Visible = False
            .btnOK.Left = (frm.Width - frm.btnOK.Width) / 2
            .btnOK.Text = cDictionary.SelectValue("אשר", Lang)
            Select Case Lang
                Case 1
                    .RightToLeftLayout = True
                    .Label1.RightToLeft = Windows.Forms.RightToLeft.Yes
                Case Else
                    .RightToLeftLayout = False
                    .Label1.RightToLeft = Windows.Forms.RightToLeft.No
            End Select
            .Label1.Text = Str
            .Text = Title
            .TopMost = True

            ' Modeless: the call returns at once, and DoEvents lets the box paint before the
            ' caller continues.
            .Show()
            My.Application.DoEvents()
        End With
    End Sub

    Public LocMsgBoxFrm As Point

#End Region

#Region "Path"

    Public MainPath As String

    Public MainMediaPath As String

#End Region

    ''' <summary>
    ''' Joins the names with "!@!" and no trailing separator: {"A","B"} gives "A!@!B", and an empty
    ''' array gives "". A name that contains "!@!" would later split wrongly.
    ''' </summary>
    Public Function GetAllAreasNames(ByVal Str() As String) As String
        Dim Str1 As String = ""
        For i As Int16 = 0 To Str.Length - 1
            Str1 &= Str(i)
            If i < Str.Length - 1 Then
                Str1 &= "!@!"
            End If
        Next
        Return Str1
    End Function

    ''' <summary>
    ''' With "A!@!B", index 1 gives "B", while index 2 or a negative index falls into the catch and
    ''' returns "NNN".
    ''' </summary>
    Public Function GetAreaName(ByVal Index As Int16, ByVal Str As String) As String
        Dim p() As String = Split(Str, "!@!")
        Try
            Return p(Index)
        Catch ex As Exception
            Return "NNN"
        End Try
    End Function


    Public DtLocations As DataTable
    Public dvLocations As DataView
    Public FreeAlarmsCount As Int32
    Public OperationCode As String

    Public Const Mode_Alarms As Byte = 1
    Public TempTp As CSS.PlaceProperties

#Region "New Licence"
    Public Const Licence_Stage_Free As Byte = 0
    Public Const Licence_Stage_Premium As Byte = 1
    Public Const Licence_Stage_Advance As Byte = 2
#End Region

#Region "CheckWeb - Oref, Test, None"
    Friend Const CheckWeb_Oref As String = "Oref"
    Friend Const CheckWeb_Test As String = "Test"
    Friend Const CheckWeb_None As String = "None"
    Friend Const DN_Media As String = "Media\"
#End Region

End Module
