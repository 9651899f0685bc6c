' Stand-in for WMI (System.Management), which Mono does not implement.
' It answers the logical disk's VolumeSerialNumber with 8 upper-case hex digits
' taken from this machine's systemd machine id.
Imports System.IO

Namespace System.Management

    Public Class ManagementObject

        Private ReadOnly path As String
        Private ReadOnly properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Public Sub New(ByVal path As String)
            Me.path = path
        End Sub

        Public Sub [Get]()
            If Not path.ToLowerInvariant().StartsWith("win32_logicaldisk.") Then
                Throw New NotSupportedException(path)
            End If
            Dim machineId As String = "/etc/machine-id"
            If Not File.Exists(machineId) Then machineId = "/var/lib/dbus/machine-id"
            properties("VolumeSerialNumber") = File.ReadAllText(machineId).Trim().Substring(0, 8).ToUpperInvariant()
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return properties(propertyName)
            End Get
        End Property

    End Class

End Namespace
