Imports System.Management

''' <summary>
''' General helpers for the license check
''' </summary>
Public Class general

    ''' <summary>
    ''' Get serial number of the hard disk drive (volume serial number of drive C:)
    ''' </summary>
    Public Function getHDDSerialNumber() As String
        Dim disk As New ManagementObject("win32_logicaldisk.deviceid=""c:""")
        disk.Get()
        Return disk("VolumeSerialNumber").ToString()
    End Function
End Class
