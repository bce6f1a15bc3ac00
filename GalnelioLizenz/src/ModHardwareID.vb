' Reads three hardware identifiers through WMI: the processor ID, the baseboard serial number and
' the volume serial of a local fixed disk. Each getter runs its own query, takes the first
' matching instance and passes the raw value through convertIDs, which trims it and turns a lone
' "0" into "A". Any exception during a query yields "UNKNOWN", while a query with no matching rows
' yields an empty string.
Imports System.Management
Imports System.Runtime.InteropServices

Public Module ModHardwareID

    ''' <summary>
    ''' Hardware ID unescapen
    ''' </summary>
    ''' <param name="p_ID">Die zu "entschlüsselnde" ID</param>
    Private Function convertIDs(p_ID As Object) As String
        ' Null or empty input is returned as is, before any replacement or trimming.
        If String.IsNullOrEmpty(DirectCast(p_ID, String)) Then
            Return DirectCast(p_ID, String)
        End If

        ' Only a value of exactly "0" becomes "A"; longer strings containing zeros stay unchanged.
        If DirectCast(p_ID, String) = "0" Then
            p_ID = DirectCast(p_ID, String).Replace("0", "A")
        End If

        p_ID = Trim(DirectCast(p_ID, String))
        Return DirectCast(p_ID, String)
    End Function

    Public Function getProcessorID() As String
        Dim oSearcher As New ManagementObjectSearcher("select ProcessorID from Win32_Processor")

        Try
            ' Returning inside the loop means only the first processor's ID is used on
            ' multi-processor machines.
            For Each oObject As ManagementObject In oSearcher.[Get]()
                Return DirectCast(convertIDs(CStr(oObject.GetPropertyValue("ProcessorID"))), String)
            Next
        Catch comEx As COMException
            Return "UNKNOWN"
        Catch ex As System.Exception
            Return "UNKNOWN"
        End Try

        ' Reached only when the query returns no rows.
        Return [String].Empty
    End Function

    Public Function getMotherboardSerialNumber() As String
        Dim oSearcher As New ManagementObjectSearcher("select SerialNumber from Win32_BaseBoard")

        Try
            For Each oObject As ManagementObject In oSearcher.[Get]()
                Return DirectCast(convertIDs(CStr(oObject.GetPropertyValue("SerialNumber"))), String)
            Next
        Catch comEx As COMException
            Return "UNKNOWN"
        Catch ex As System.Exception
            Return "UNKNOWN"
        End Try

        Return [String].Empty
    End Function

    Public Function getLogicalDiskVolumeSerialNumber() As String
        Dim oSearcher As New ManagementObjectSearcher("select VolumeSerialNumber, DriveType from Win32_LogicalDisk")

        Try
            For Each oObject As ManagementObject In oSearcher.[Get]()
                ' DriveType 3 is a local fixed disk, so removable, network and optical drives are
                ' skipped and the first fixed disk enumerated is used.
                If CInt(oObject.GetPropertyValue("DriveType")) = 3 Then
                    Return DirectCast(convertIDs(CStr(oObject.GetPropertyValue("VolumeSerialNumber"))), String)
                End If
            Next
        Catch comEx As COMException
            Return "UNKNOWN"
        Catch ex As System.Exception
            Return "UNKNOWN"
        End Try

        Return [String].Empty
    End Function
End Module
