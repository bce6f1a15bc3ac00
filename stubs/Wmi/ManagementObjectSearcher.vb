' Stand-in for WMI (System.Management), which Mono does not implement: the members that part 007
' (ModHardwareID) calls. The three WMI classes it queries are read from Linux:
' Win32_Processor (ProcessorID) from /proc/cpuinfo, Win32_BaseBoard (SerialNumber) from
' /sys/class/dmi/id/board_serial, Win32_LogicalDisk (VolumeSerialNumber, DriveType 3 = local disk)
' from the file system ids in /dev/disk/by-uuid.
Imports System.IO
Imports System.Text.RegularExpressions

Namespace System.Management

    Public Class ManagementObjectSearcher
        Private ReadOnly m_Klasse As String

        Public Sub New(ByVal p_Query As String)
            ' Only the class name after FROM is kept; the selected property list and any WHERE
            ' clause are ignored, unlike WMI, which filters by them.
            m_Klasse = Regex.Match(p_Query, "from\s+(\w+)", RegexOptions.IgnoreCase).Groups(1).Value
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Dim result As New ManagementObjectCollection()
            Select Case m_Klasse.ToLowerInvariant()
                Case "win32_processor"
                    Dim cpuinfo As String = File.ReadAllText("/proc/cpuinfo")
                    Dim wert = Function(name As String) Regex.Match(cpuinfo, "^" & name & "\s*:\s*(\d+)", RegexOptions.Multiline).Groups(1).Value
                    result.Add(New ManagementObject("ProcessorID", String.Format("{0:X4}{1:X4}{2:X4}", CInt(Val(wert("cpu family"))), CInt(Val(wert("model"))), CInt(Val(wert("stepping"))))))
                Case "win32_baseboard"
                    Dim seriennummer As String = Nothing
                    Try
                        seriennummer = File.ReadAllText("/sys/class/dmi/id/board_serial").Trim()
                    Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                    End Try
                    result.Add(New ManagementObject("SerialNumber", seriennummer))
                Case "win32_logicaldisk"
                    If Directory.Exists("/dev/disk/by-uuid") Then
                        For Each uuid As String In Directory.GetFileSystemEntries("/dev/disk/by-uuid")
                            Dim ohneStriche As String = Path.GetFileName(uuid).Replace("-", "").ToUpperInvariant()
                            result.Add(New ManagementObject("VolumeSerialNumber", ohneStriche.Substring(0, Math.Min(8, ohneStriche.Length)), "DriveType", 3))
                        Next
                    End If
            End Select
            Return result
        End Function
    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
    End Class

    Public Class ManagementObject
        Private ReadOnly m_Eigenschaften As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(ParamArray p_NameWert() As Object)
            For i As Integer = 0 To p_NameWert.Length - 2 Step 2
                m_Eigenschaften(CStr(p_NameWert(i))) = p_NameWert(i + 1)
            Next
        End Sub

        Public Function GetPropertyValue(ByVal p_Name As String) As Object
            ' An unknown property name throws KeyNotFoundException here, whereas System.Management
            ' throws ManagementException.
            Return m_Eigenschaften(p_Name)
        End Function
    End Class

End Namespace
