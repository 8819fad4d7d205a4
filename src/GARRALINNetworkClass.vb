Imports System.Net.NetworkInformation
Imports System.Net
Imports System.Runtime.InteropServices
Public Class GARRALINNetworkClass


    Private sIPAddressCtr As String = 0
    Private Declare Function GetIpAddrTable_API Lib "IpHlpApi" _
         Alias "GetIpAddrTable" (ByVal pIPAddrTable As VariantType, _
         ByVal pdwSize As Long, ByVal bOrder As Long) As Long
    Private MyPing As New System.Net.NetworkInformation.Ping()
    Private sHostIP As String
    Private sMachineName As String = ""
    Private nIPToGet As Int16
    ''' <summary>
    ''' Adapter table filled by Initialize: row n, counted from 1, is the nth adapter. Columns 0 to
    ''' 4 hold ID, name, description, status and MAC. Columns 5 to 7 hold up to three gateways, and
    ''' columns 8 to 10 up to three DNS servers. Row 0 is never written.
    ''' </summary>
    Private sNICS(30, 10) As String
    ''' <summary>
    ''' Count of rows filled so far, which is also the number of the last row written.
    ''' </summary>
    Private nNICcounter As Int16 = 0
    ''' <summary>
    ''' Row chosen through SetNICNumberToWork; at zero or below, each GetCurrentNIC property returns
    ''' FAILURE instead of reading the table.
    ''' </summary>
    Private nNICNumberWorking As Int16
    Private nIPCount As Int16
    Public WriteOnly Property SetMachineName() As String
        Set(ByVal value As String)
            sMachineName = value
        End Set
    End Property
    ''' <summary>
    ''' Must run before any adapter getter is read; the counter is not reset, so a second call
    ''' appends rows after those already stored.
    ''' </summary>
    Public Sub Initialize()
        Dim ipProperties As IPGlobalProperties = IPGlobalProperties.GetIPGlobalProperties()
        Dim nicAdapters As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces
        For Each adapter As NetworkInterface In nicAdapters
            ' Incremented before writing, so the first adapter lands in row 1 and row numbers line
            ' up with the greater-than-zero check in the getters.
            nNICcounter = nNICcounter + 1
            sNICS(nNICcounter, 0) = adapter.Id
            sNICS(nNICcounter, 1) = adapter.Name
            sNICS(nNICcounter, 2) = adapter.Description
            sNICS(nNICcounter, 3) = adapter.OperationalStatus.ToString
            sNICS(nNICcounter, 4) = adapter.GetPhysicalAddress.ToString
            ' Gateways start at column 5, so j begins one below it and is raised before each
            ' write.
            Dim j As Int16 = 4
            ' The three gateway and three DNS cells are blanked first, so an adapter with fewer
            ' entries leaves empty strings rather than Nothing in its unused columns.
            sNICS(nNICcounter, 5) = ""
            sNICS(nNICcounter, 6) = ""
            sNICS(nNICcounter, 7) = ""
            For Each gateway As GatewayIPAddressInformation In adapter.GetIPProperties.GatewayAddresses
                j = j + 1
                sNICS(nNICcounter, j) = gateway.Address.ToString
            Next
            ' Reset so that the first DNS address goes to column 8.
            j = 7
            sNICS(nNICcounter, 8) = ""
            sNICS(nNICcounter, 9) = ""
            sNICS(nNICcounter, 10) = ""
            For Each dnsAddress As IPAddress In adapter.GetIPProperties.DnsAddresses
                j = j + 1
                ' A fourth DNS address makes j reach 11, past the last column; the access then
                ' throws and the loop stops, so only the first three are kept.
                Try
                    sNICS(nNICcounter, j) = dnsAddress.ToString
                Catch
                    Exit For
                End Try
            Next
        Next
    End Sub
    ''' <summary>
    ''' This and the five address properties after it map DNS3 to DNS1 onto columns 10 to 8 and
    ''' Gateway3 to Gateway1 onto columns 7 to 5 of the selected row.
    ''' </summary>
    Public ReadOnly Property GetCurrentNICDNS3() As String
        Get
            If nNICNumberWorking <= 0 Then
                Return "FAILURE"
            Else
                Return sNICS(nNICNumberWorking, 10)
            End If
        End Get
    End Property
    Public ReadOnly Property GetCurrentNICDNS2() As String
        Get
            If nNICNumberWorking <= 0 Then
                Return "FAILURE"
            Else
                Return sNICS(nNICNumberWorking, 9)
            End If
        End Get
    End Property
    Public ReadOnly Property GetCurrentNICDNS1() As String
        Get
            If nNICNumberWorking <= 0 Then
                Return "FAILURE"
            Else
                Return sNICS(nNICNumberWorking, 8)
            End If
        End Get
    End Property
    Public ReadOnly Property GetCurrentNICGateway3() As String
        Get
            If nNICNumberWorking <= 0 Then
                Return "FAILURE"
            Else
                Return sNICS(nNICNumberWorking, 7)
            End If
        End Get
    End Property
    Public ReadOnly Property GetCurrentNICGateway2() As String
        Get
            If nNICNumberWorking <= 0 Then
                Return "FAILURE"
            Else
                Return sNICS(nNICNumberWorking, 6)
            End If
        End Get
    End Property
    Public ReadOnly Property GetCurrentNICGateway1() As String
        Get
            If nNICNumberWorking <= 0 Then
                Return "FAILURE"
            Else
                Return sNICS(nNICNumberWorking, 5)
            End If
        End Get
    End Property
    Public ReadOnly Property GetCurrentNICMAC() As String
        Get
            If nNICNumberWorking <= 0 Then
                Return "FAILURE"
            Else
                Return sNICS(nNICNumberWorking, 4)
            End If
        End Get
    End Property
    Public ReadOnly Property GetCurrentNICStatus() As String
        Get
            If nNICNumberWorking <= 0 Then
                Return "FAILURE"
            Else
                Return sNICS(nNICNumberWorking, 3)
            End If
        End Get
    End Property
    Public ReadOnly Property GetCurrentNICDescription() As String
        Get
            If nNICNumberWorking <= 0 Then
                Return "FAILURE"
            Else
                Return sNICS(nNICNumberWorking, 2)
            End If

        End Get
    End Property
    Public ReadOnly Property GetCurrentNICName() As String
        Get
            If nNICNumberWorking <= 0 Then
                Return "FAILURE"
            Else
                Return sNICS(nNICNumberWorking, 1)
            End If
        End Get
    End Property
    Public ReadOnly Property GetCurrentNICID() As String
        Get
            If nNICNumberWorking <= 0 Then
                Return "FAILURE"
            Else
                Return sNICS(nNICNumberWorking, 0)
            End If
        End Get
    End Property
    ''' <summary>
    ''' Expects a row number from 1 to GetNumberOfNICS; zero or less makes every GetCurrentNIC
    ''' property return FAILURE.
    ''' </summary>
    Public WriteOnly Property SetNICNumberToWork() As Int16
        Set(ByVal value As Int16)
            nNICNumberWorking = value
        End Set
    End Property
    Public ReadOnly Property GetNumberOfNICS() As Int16
        Get
            Return nNICcounter
        End Get
    End Property
    Public WriteOnly Property SetIPAddressToPing()
        Set(ByVal value)
            sHostIP = value
        End Set
    End Property
    ''' <summary>
    ''' Each read sends a new ping to the address given through SetIPAddressToPing, so reading it
    ''' twice pings twice; PingResult below behaves the same way.
    ''' </summary>
    Public ReadOnly Property DoPing() As String
        Get
            Return PingIP(sHostIP)
        End Get
    End Property
    Public ReadOnly Property PingResult() As String
        Get
            Return GetPingResult(sHostIP)
        End Get
    End Property
    ''' <summary>
    ''' On success the result is OK with the round-trip time, so a 12 ms reply gives OK--roundtrip
    ''' time = 12 milliseconds; any other status is returned as its enum name.
    ''' </summary>
    Public Function PingIP(ByVal sip As String) As String
        Dim reply As PingReply = MyPing.Send(sip)
        If reply.Status = IPStatus.Success Then
            Return ("OK--roundtrip time = " & reply.RoundtripTime.ToString & " milliseconds")
        Else
            Return reply.Status.ToString
        End If
    End Function
    ''' <summary>
    ''' Works like PingIP but returns only the round-trip number on success, or Failed: followed by
    ''' the status name otherwise.
    ''' </summary>
    Public Function GetPingResult(ByVal sip As String) As String
        Dim reply As PingReply = MyPing.Send(sip)
        If reply.Status = IPStatus.Success Then
            Return (reply.RoundtripTime.ToString)
        Else
            Return ("Failed: " & reply.Status.ToString)
        End If
    End Function
    Public Function GetLocalMACAddress() As String
        ' WBEM requires a reference to Microsoft WMI Scripting V1.1 Library
        Dim adapter As WbemScripting.SWbemObject
        Dim adapters As WbemScripting.SWbemObjectSet
        Dim macadr As String = ""
        ' Queries WMI for network adapters that report a MAC address and whose manufacturer
        ' differs from the value named in the filter.
        adapters = GetObject("winmgmts:").ExecQuery( _
          "SELECT MACAddress FROM Win32_NetworkAdapter " & _
          "WHERE ((MACAddress Is Not NULL) AND (Manufacturer <> 'Microsoft'))")
        ' Only the first row returned is used; with no rows the empty string set above is
        ' returned.
        For Each adapter In adapters
            macadr = adapter.MACAddress
            Exit For
        Next
        Return (macadr)
    End Function
    ''' <summary>
    ''' Position, counted from 1, that GetNextIP looks up.
    ''' </summary>
    Public WriteOnly Property NextIPToGet() As Int16
        Set(ByVal value As Int16)
            nIPToGet = value
        End Set
    End Property
    Public ReadOnly Property GetFirstIP() As String
        Get
            Return GetAnIpAddress(1)
        End Get
    End Property
    Public ReadOnly Property GetNextIP() As String
        Get
            Return GetAnIpAddress(nIPToGet)
        End Get
    End Property
    Public ReadOnly Property GetNumberOfIPs() As Int16
        Get
            Return nIPCount
        End Get
    End Property

    ''' <summary>
    ''' Resolves sMachineName on each call and returns the address at 1-based position nIPNumber.
    ''' With two addresses, 2 returns the second, 3 returns an empty string, and 0 or a negative
    ''' value never matches the counter and falls through to 00.00.00.00.
    ''' </summary>
    Public Function GetAnIpAddress(ByVal nIPNumber As Int16) As String
        Dim theHost As IPHostEntry = Dns.GetHostByName(sMachineName)
        Dim theAddress As IPAddress
        sIPAddressCtr = 0
        ' GetNumberOfIPs reads this count, so it stays zero until a lookup has run.
        nIPCount = theHost.AddressList.Length
        If nIPNumber > theHost.AddressList.Length Then
            Return ""
        Else
            For Each theAddress In theHost.AddressList
                sIPAddressCtr = sIPAddressCtr + 1
                If sIPAddressCtr = nIPNumber Then
                    Return theAddress.ToString()
                End If
            Next
            Return "00.00.00.00"
        End If
    End Function
End Class
