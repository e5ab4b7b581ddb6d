''' <summary>
''' Reads a computer's name and its monitors' EDID data from the registry through the WMI StdRegProv
''' provider, and returns them in a structAssetDetails. GrabDetails connects to the named computer
''' and stores the provider in the shared oEnum. It then calls GetMyKeys, which relies on oEnum
''' already being set, and gets back an array of EDID byte arrays. GrabDetails turns bytes 95 to 107
''' and 112 to 125 of each array into text and appends them to the shared sString.
''' </summary>
Module mAssetScan
    Private Const HKEY_CURRENT_USER = &H80000001
    Public Const HKEY_LOCAL_MACHINE = &H80000002
    Public Const HKLM As Integer = HKEY_LOCAL_MACHINE
    Private Const REG_SZ = 1
    Private Const REG_EXPAND_SZ = 2
    Private Const REG_BINARY = 3
    Private Const REG_DWORD = 4
    Private Const REG_MULTI_SZ = 7
    Private strRegError As String
    Public oEnum As Object
    Public oMonitor1 As Object
    Private nnValue() As Byte
    Public sString As String
    ''' <summary>
    ''' This is the root of the registry walk; GetMyKeys builds its paths as
    ''' root\device\instance\subkey.
    ''' </summary>
    Public sDefaultMon As String = "SYSTEM\CurrentControlSet\ENUM\DISPLAY"

    ''' <summary>
    ''' Walks three levels of subkeys under sDefaultMon with oEnum, which must already be set. It
    ''' reads the EDID binary value of each instance whose "Device Parameters" key has an EDID value
    ''' and whose instance key has a "Control" subkey. The result always has one slot more than the
    ''' blobs found, so two monitors give slots 0 and 1 filled and slot 2 empty.
    ''' </summary>
    Private Function GetMyKeys()
        Dim lb, coll, k, l, m, p As Integer
        Dim keypath, keypath2, x3, x4, MonitorQuery,
        regQ, monitorRegQ As String
        Dim keyarray() As Object

        Dim v1, v2, v3, v4, v5, v6 As Object

        ' Starts with one empty slot; each find fills slot p and then grows the array by one.
        ReDim keyarray(0)

        oEnum.EnumKey(HKLM, sDefaultMon, v1)
        For lb = 0 To v1.Length - 1
            x3 = v1(lb)
            oEnum.EnumKey(HKLM, sDefaultMon & "\" & x3, v2)
            For coll = 0 To v2.Length - 1
                x4 = v2(coll)

                oEnum.EnumKey(HKLM, sDefaultMon & "\" & x3 & "\" & x4, v3)
                For l = 0 To v3.Length - 1
                    keypath = v3(l)
                    v4 = Nothing
                    If keypath = "Device Parameters" Then
                        oEnum.EnumValues(HKLM, sDefaultMon & "\" & x3 & "\" & x4 & "\" & keypath, v4)

                        If v4 Is Nothing Then ' I've found this test necessary on 'some' computers
                            GoTo NextKeyPath
                        ElseIf v4.Equals(DBNull.Value) Then
                            GoTo NextKeyPath
                        Else
                            ' v4 holds the value names of "Device Parameters", so this checks
                            ' whether an EDID value exists there.
                            For k = 0 To v4.Length - 1
                                keypath2 = v4(k)
                                If keypath2 = "EDID" Then
                                    ' Lists the instance key's subkeys again, this time to look
                                    ' for "Control".
                                    MonitorQuery = sDefaultMon & "\" & x3 & "\" & x4 & "\"
                                    oEnum.EnumKey(HKLM, MonitorQuery, v5)
                                    If v5.Equals(DBNull.Value) Then
                                        Continue For
                                    Else
                                        For m = 0 To v5.length - 1
                                            regQ = v5(m)
                                            If regQ = "Control" Then
                                                monitorRegQ = sDefaultMon & "\" & x3 & "\" & x4 & "\" & keypath & "\"
                                                oEnum.GetBinaryValue(HKLM, monitorRegQ, "EDID", v6)

                                                ' The slot is filled before the array grows, which
                                                ' keeps exactly one empty slot at the end.
                                                keyarray(p) = v6
                                                p = p + 1
                                                ReDim Preserve keyarray(p)

                                            End If
                                        Next
                                    End If
                                End If
                            Next
                        End If
                    End If
' Target for skipping a "Device Parameters" key that has no values.
NextKeyPath:

                Next
            Next
        Next
        Return keyarray
    End Function
    Public Function GrabDetails(ByVal sComputer As String) As structAssetDetails

        Dim oshell As Object
        Dim oRegistry As Object
        Dim k, l, x As Integer
        Dim sValue As String
        Dim v As Object
        Dim keyPath, sMonitorInfo, sMonitorGrab As String
        Dim v2 As Object
        Dim iReturn As Integer
        Dim uStruct As structAssetDetails
        oshell = CreateObject("WScript.Shell")

        'access the registry to pull down computer name
        keyPath = "SYSTEM\CurrentControlSet\Control\ComputerName\ComputerName"
        oRegistry = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & sComputer & "\root\default:StdRegProv")
        ' Sets the shared provider that GetMyKeys uses; it must come before the GetMyKeys call.
        oEnum = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & sComputer & "\root\default:StdRegProv")
        oRegistry.GetStringValue(HKLM, keyPath, "ComputerName", sValue)

        'access registry for monitor information
        v = GetMyKeys()
        l = v.length
        ' Stops at l - 2 to skip the empty last slot. If no EDID is found, l is 1, the loop does
        ' not run, and sMonitorModel is "".
        sString = ""
        For k = 0 To l - 2
            v2 = v(k)
            ' Takes 13 bytes (95 to 107) and skips zero bytes, so each blob needs at least 126
            ' bytes for both loops.
            For x = 95 To 107
                iReturn = v2(x)
                If iReturn <> 0 Then
                    sMonitorInfo = sMonitorInfo & Chr(iReturn)
                End If
            Next
            ' Takes the 14 bytes from 112 to 125, again dropping zeros.
            For x = 112 To 125
                iReturn = v2(x)
                If iReturn <> 0 Then
                    sMonitorGrab = sMonitorGrab & Chr(iReturn)
                End If
            Next
            ' Each monitor's pair is added to sString. For monitors A/B and C/D it ends as
            ' "A B<tab>C D<tab>".
            sString = sString & sMonitorInfo & " " & sMonitorGrab & vbTab
            ' Clears both strings so the next monitor's text is not added onto this one's.
            sMonitorInfo = ""
            sMonitorGrab = ""
        Next
        ' sValue comes from the ComputerName read above.
        uStruct.sComputerName = sValue
        uStruct.sMonitorModel = sString

        Return uStruct
    End Function
    Public Structure structAssetDetails
        Dim sComputerName As String
        Dim sMonitorModel As String
        Dim sMonitorSerial As String
    End Structure
End Module
