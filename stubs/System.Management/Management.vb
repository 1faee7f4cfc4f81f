' Stand-in for System.Management (WMI), which Mono does not implement and these machines lack: a
' query on Win32_BIOS answers one object whose SerialNumber is this machine's identity, the first
' line of /etc/machine-id. Any other class answers no objects.

Namespace System.Management

    Public Class ManagementObjectSearcher
        Private ReadOnly sConsulta As String

        Public Sub New(queryString As String)
            sConsulta = queryString
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Dim resultado As New ManagementObjectCollection
            If sConsulta.IndexOf("Win32_BIOS", StringComparison.OrdinalIgnoreCase) >= 0 Then
                Dim bios As New ManagementObject
                bios.Propiedades("SerialNumber") = IO.File.ReadAllLines("/etc/machine-id")(0).Trim()
                resultado.Add(bios)
            End If
            Return resultado
        End Function
    End Class

    Public Class ManagementObjectCollection
        Inherits Collections.ObjectModel.Collection(Of ManagementObject)
    End Class

    Public Class ManagementObject
        Friend ReadOnly Propiedades As New Collections.Generic.Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                Return Propiedades(propertyName)
            End Get
        End Property
    End Class

End Namespace
