' Stands in for System.Management.ManagementObjectSearcher of the .NET Framework (WMI), whose Get
' throws NotImplementedException under Mono. On Linux it reads what the kernel tells in /sys and
' /etc instead of asking WMI.
Imports System.Collections.Generic
Imports System.IO

Namespace System.Management

    ''' <summary>
    ''' Answers the WMI classes Win32_BaseBoard and Win32_DiskDrive, each with the property
    ''' SerialNumber only. Any other class throws NotSupportedException.
    ''' </summary>
    Public Class ManagementObjectSearcher
        Private ReadOnly m_Query As ObjectQuery

        Public Sub New(ByVal query As ObjectQuery)
            m_Query = query
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Dim found As New List(Of ManagementObject)
            Select Case m_Query.ClassName.ToLowerInvariant()
                Case "win32_baseboard"
                    found.Add(New ManagementObject("SerialNumber", BoardSerialNumber()))
                Case "win32_diskdrive"
                    Dim serial As String = DiskSerialNumber()
                    If serial IsNot Nothing Then found.Add(New ManagementObject("SerialNumber", serial))
                Case Else
                    Throw New NotSupportedException("The WMI class " & m_Query.ClassName & " is not answered here.")
            End Select
            Return New ManagementObjectCollection(found)
        End Function

        ''' <summary>
        ''' The board serial from DMI, readable by root only on most systems. Where it is not
        ''' readable or blank, the machine id stands in for it.
        ''' </summary>
        Private Shared Function BoardSerialNumber() As String
            Dim serial As String = ReadTrimmed("/sys/class/dmi/id/board_serial")
            If String.IsNullOrEmpty(serial) Then serial = ReadTrimmed("/etc/machine-id")
            If serial Is Nothing Then serial = String.Empty
            Return serial
        End Function

        ''' <summary>
        ''' The serial of the first block device, in name order, whose kernel entry exposes one:
        ''' device/serial (e.g. NVMe) or serial (e.g. virtio). Nothing when no device has one.
        ''' </summary>
        Private Shared Function DiskSerialNumber() As String
            If Not Directory.Exists("/sys/block") Then Return Nothing
            Dim devices As String() = Directory.GetFileSystemEntries("/sys/block")
            Array.Sort(devices, StringComparer.Ordinal)
            For Each device As String In devices
                For Each candidate As String In {Path.Combine(device, "device", "serial"), Path.Combine(device, "serial")}
                    Dim serial As String = ReadTrimmed(candidate)
                    If Not String.IsNullOrEmpty(serial) Then Return serial
                Next
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' The file's text without surrounding white space, or Nothing where it is missing or not
        ''' readable.
        ''' </summary>
        Private Shared Function ReadTrimmed(ByVal fileName As String) As String
            Try
                If Not File.Exists(fileName) Then Return Nothing
                Return File.ReadAllText(fileName).Trim()
            Catch ex As IOException
                Return Nothing
            Catch ex As UnauthorizedAccessException
                Return Nothing
            End Try
        End Function
    End Class

End Namespace
