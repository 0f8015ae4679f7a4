' Stand-in for the part of System.Management (WMI) that BRIVERIA calls to read the disk's volume
' serial: Mono's ManagementObject.Get() is not implemented. Whatever the path, Get reads this
' machine's identifier (/etc/machine-id) and answers its first eight hexadecimal digits as
' VolumeSerialNumber, the form a Windows volume serial has.
Imports System.IO

Namespace System.Management
    Public Class ManagementObject
        Private ReadOnly properties As New Dictionary(Of String, Object)

        Public Sub New(path As String)
        End Sub

        Public Sub [Get]()
            properties("VolumeSerialNumber") = File.ReadAllText("/etc/machine-id").Trim().Substring(0, 8).ToUpperInvariant()
        End Sub

        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                Return properties(propertyName)
            End Get
        End Property
    End Class
End Namespace
