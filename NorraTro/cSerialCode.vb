' Collects hardware and system identifiers (registry product ID, network adapter MAC addresses,
' processor, disk and baseboard serials) and returns them as strings, mostly shortened to their
' last six characters. The methods are independent and share no state, so they can be called in
' any order. Processor and disk lookups query WMI through System.Management, and CpuId does so
' through a late-bound COM moniker. Two methods end the whole program after a message box when no
' identifier is found.
Imports Microsoft.Win32
Imports System.Management
Imports System.Net.NetworkInformation
Public Class cSerialCode
    Friend Function GetWindowsID() As String
        ' If reading the registry throws, s keeps this default, so the result is "989898".
        Dim s As String = "989898"
        Try
            With My.Computer.Registry
                Dim SubKey As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Internet Explorer\Registration"
                Dim Name As String = ""
                s = .GetValue(SubKey, "ProductId", Name)
            End With
        Catch ex As Exception
        End Try
        ' Right returns the whole string when it is shorter than six characters.
        Return Right(s, 6)
    End Function
    Friend Function GetMacAddressNew() As String
        ' concatenate the MAC addresses of all network cards on the PC,
        ' skipping those whose address is only zeros and an E
        Dim m_strMacAdd As String = ""
        Dim nics() As NetworkInterface = _
        NetworkInterface.GetAllNetworkInterfaces
        For Each ni As NetworkInterface In nics
            Dim s As String = ni.GetPhysicalAddress.ToString()
            ' For example, "00000000000000E0" becomes "E" and is skipped, while a normal address
            ' is appended with no separator.
            If s.Replace("0", "") <> "E" Then
                m_strMacAdd = m_strMacAdd & s
            End If
        Next
        Return m_strMacAdd
    End Function
    '------------------- Use of Processor Id
    Friend Function Get_ProcessorId() As String
        Dim ReturnProcessorId As String
        Try
            Dim procId As String = ""
            Dim mos As New ManagementObjectSearcher("select * from Win32_Processor")
            ' procId is overwritten on each pass, so with several processors the last one's ID is
            ' kept.
            For Each mo As ManagementObject In mos.Get ' You need to use "Get" because we are searching
                Dim queryCollection As PropertyData = mo.Properties("ProcessorId") 'the string comes in a different format
                procId = queryCollection.Value.ToString ' so you need to specify which of the Result i needed
            Next
            If procId = "" Then
                ' End stops the entire application, not just this method.
                MsgBox("No ProcessorId")
                End
            End If
            ' Any exception thrown in the query is caught below and turned into the marker
            ' "ErPrId" in place of an ID.
            ReturnProcessorId = Right(procId, 6)
        Catch Err As Exception
            ReturnProcessorId = "ErPrId"
        End Try
        Return ReturnProcessorId
    End Function
    '----------------------------------------------------
    Friend Function Get_DiskDriveId() As String
        Dim DiskId As String = ""
        Dim mos As New ManagementObjectSearcher("select * from Win32_DiskDrive")
        For Each mo As ManagementObject In mos.Get ' You need to use "Get" because we are searching
            For Each queryCollection As PropertyData In mo.Properties 'the string comes in a different format
                If queryCollection.Name = "SerialNumber" Then
                    Try
                        DiskId = queryCollection.Value.ToString.Trim
                    Catch Err As Exception
                    End Try
                End If
                ' This only leaves the inner loop, but once DiskId is set, every later drive exits
                ' on its first property, so the first non-empty serial wins.
                If Not DiskId = "" Then Exit For
            Next
        Next
        If DiskId = "" Then
            MsgBox("No SerialNumber")
            End
        End If
        Get_DiskDriveId = Right(DiskId, 6)
    End Function
    '---------------------------------------------------------------
    '--------------------------------
    Friend Function System_Serial_mother_boardsNumber_1() As String
        Dim SerialNumber As String = ""
        Dim MOS As New ManagementObjectSearcher("Select * From Win32_BaseBoard")
        For Each MO As ManagementObject In MOS.Get
            ' The serials of all baseboards are joined with no separator.
            SerialNumber += MO("SerialNumber").ToString
        Next
        Return SerialNumber
    End Function

    Friend Function CpuId() As String
        Dim computer As String = "."
        ' The moniker binds late to WMI on the local machine ("."), so the calls below are
        ' resolved at run time.
        Dim wmi As [Object] = GetObject(("winmgmts:{impersonationLevel=impersonate}!\\" & computer & "\root\cimv2"))
        Dim items As [Object] = wmi.ExecQuery("Select * from Win32_Processor")
        Dim result As String = ""
        For Each item As [Object] In items
            result = result & ", " & item.ProcessorId
        Next item
        If result.Length > 0 Then
            ' Removes the leading ", ": two processors "A" and "B" give ", A, B", which becomes
            ' "A, B".
            result = result.Substring(2)
        End If
        Return result
    End Function
    Friend Function GetMacAddressAll() As String
        Dim m_strMacAdd As String = ""
        Dim nics() As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces()
        For Each ni As NetworkInterface In nics
            With ni
                ' Each adapter adds three lines: its MAC address, a space followed by its
                ' description, and its type.
                m_strMacAdd += .GetPhysicalAddress.ToString & vbCrLf & " " & .Description & vbCrLf & .NetworkInterfaceType.ToString & vbCrLf
            End With
        Next
        Return m_strMacAdd
    End Function
    Friend Function GetMacAddress() As String()
        Dim m_strMacAdd As String = ""
        Dim InterfaceTypes() As NetworkInterfaceType = {NetworkInterfaceType.Ethernet, NetworkInterfaceType.Wireless80211}
        ' Looping over the types outside the adapter loop puts all Ethernet addresses before
        ' wireless ones.
        For i As Short = 0 To InterfaceTypes.Length - 1
            Dim nics() As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces()
            For Each ni As NetworkInterface In nics
                With ni
                    If .NetworkInterfaceType = InterfaceTypes(i) Then
                        Dim Desc As String = .Description.ToLower
                        ' Because of Or, an adapter is kept if its description lacks "virtual" in
                        ' any case, or contains "Hyper-V" or "Intel(R)" with exact casing.
                        If Not Desc.Contains("virtual") Or .Description.Contains("Hyper-V") Or .Description.Contains("Intel(R)") Then
                            If Not m_strMacAdd = "" Then m_strMacAdd += "|"
                            m_strMacAdd += .GetPhysicalAddress.ToString
                        End If
                    End If
                End With
            Next
        Next
        If m_strMacAdd = "" Then
            m_strMacAdd = "NoMacAddress"
        End If
        ' With no matching adapter, the array holds the single element "NoMacAddress".
        Return m_strMacAdd.Split("|"c)
    End Function
End Class
