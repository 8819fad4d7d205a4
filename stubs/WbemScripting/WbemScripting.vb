' Stand-in for the Windows COM library "Microsoft WMI Scripting V1.1" (WbemScripting): only the
' members that TechSupport calls, answering its network adapter query from this machine's adapters.
Imports System.Net.NetworkInformation

Namespace WbemScripting

    Public Class SWbemObject
        Public Property MACAddress As String
    End Class

    Public Class SWbemObjectSet
        Inherits List(Of SWbemObject)
    End Class

    Public Class SWbemServices
        ''' <summary>
        ''' Answers "SELECT MACAddress FROM Win32_NetworkAdapter ...": one object per adapter that has a
        ''' physical address, written as WMI writes it (e.g. 02:FC:00:00:00:01).
        ''' </summary>
        Public Function ExecQuery(ByVal query As String) As SWbemObjectSet
            Dim result As New SWbemObjectSet
            For Each adapter As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces
                Dim bytes() As Byte = adapter.GetPhysicalAddress.GetAddressBytes
                If bytes.Length > 0 Then
                    result.Add(New SWbemObject With {.MACAddress = String.Join(":", bytes.Select(Function(b) b.ToString("X2")))})
                End If
            Next
            Return result
        End Function
    End Class

End Namespace
