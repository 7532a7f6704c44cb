' Stand-in for the framework's System.Management (WMI), which Mono does not implement. It knows one
' class and one object: Win32_LogicalDisk for drive C, whose VolumeSerialNumber is the first eight hex
' digits of this machine's /etc/machine-id. A class or drive that it does not know gives no objects.
Imports System.Collections.Generic
Imports System.IO
Imports System.Text.RegularExpressions

Namespace System.Management

    Public Class ManagementObject
        Private ReadOnly wmiClass As String
        Private ReadOnly deviceId As String
        Private ReadOnly values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>path as win32_logicaldisk.deviceid="C:"</summary>
        Public Sub New(path As String)
            Dim m = Regex.Match(path, "^(\w+)\.deviceid=""([^""]*)""$", RegexOptions.IgnoreCase)
            wmiClass = m.Groups(1).Value
            deviceId = m.Groups(2).Value
        End Sub

        Friend Sub New(wmiClass As String, deviceId As String)
            Me.wmiClass = wmiClass
            Me.deviceId = deviceId
        End Sub

        Friend Function Exists() As Boolean
            Return wmiClass.Equals("Win32_LogicalDisk", StringComparison.OrdinalIgnoreCase) AndAlso
                deviceId.Equals("C:", StringComparison.OrdinalIgnoreCase)
        End Function

        Public Sub [Get]()
            If Not Exists() Then Throw New ArgumentException("Not found: " & wmiClass & " " & deviceId)
            values("VolumeSerialNumber") = File.ReadAllText("/etc/machine-id").Substring(0, 8).ToUpperInvariant()
        End Sub

        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                Return values(propertyName)
            End Get
        End Property
    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
    End Class

    Public Class ManagementObjectSearcher
        Implements IDisposable
        Private ReadOnly query As String

        Public Sub New(queryString As String)
            query = queryString
        End Sub

        ''' <summary>query as SELECT ... FROM class [WHERE DeviceID = 'C:']</summary>
        Public Function [Get]() As ManagementObjectCollection
            Dim m = Regex.Match(query, "\bFROM\s+(\w+)(?:\s+WHERE\s+DeviceID\s*=\s*'([^']*)')?", RegexOptions.IgnoreCase)
            Dim found As New ManagementObjectCollection
            Dim disk As New ManagementObject(m.Groups(1).Value, If(m.Groups(2).Success, m.Groups(2).Value, "C:"))
            If disk.Exists() Then
                disk.Get()
                found.Add(disk)
            End If
            Return found
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
