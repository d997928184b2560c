' Stand-in for System.Management (WMI, a Windows service; Mono's copy throws NotImplementedException).
' It answers the Win32_NetworkAdapterConfiguration query from this machine's network adapters: one
' object per adapter, whose IPAddress is the adapter's addresses as text, or Nothing where it has none.
Namespace System.Management

    Public Class ManagementException
        Inherits Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class ManagementObject
        Private ReadOnly properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(ByVal adapter As NetworkInterface)
            Dim addresses = adapter.GetIPProperties().UnicastAddresses.Select(Function(a) a.Address.ToString()).ToArray()
            properties("IPAddress") = If(addresses.Length = 0, Nothing, addresses)
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return properties(propertyName)
            End Get
        End Property
    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly query As String

        Public Sub New(ByVal scope As String, ByVal queryString As String)
            query = queryString
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            If Not query.Contains("Win32_NetworkAdapterConfiguration") Then
                Throw New ManagementException("Invalid class")
            End If
            Dim result As New ManagementObjectCollection
            For Each adapter In NetworkInterface.GetAllNetworkInterfaces()
                result.Add(New ManagementObject(adapter))
            Next
            Return result
        End Function
    End Class

End Namespace
