Imports System.Net.NetworkInformation

''' <summary>
''' The rules, branches and error paths that the jobs rest on.
''' </summary>
Public Class RulesTests

    <Fact>
    Public Sub FormatSpaceFriendlyPicksUnitsByDigitCountAndTruncates()
        Dim oEnvironment As New GARRALINEnvironmentClass
        ' Units follow the number of digits and the value is cut, not rounded: 1999 gives 1 KB,
        ' 999999999 has nine digits and stays in MB as 999, and 45123456789 gives 45 GB.
        Assert.Equal("999 bytes", oEnvironment.FormatSpaceFriendly(999))
        Assert.Equal("1 KB", oEnvironment.FormatSpaceFriendly(1999))
        Assert.Equal("1 MB", oEnvironment.FormatSpaceFriendly(1234567))
        Assert.Equal("999 MB", oEnvironment.FormatSpaceFriendly(999999999))
        Assert.Equal("45 GB", oEnvironment.FormatSpaceFriendly(45123456789))
        Assert.Equal("2 TB", oEnvironment.FormatSpaceFriendly(2000000000000))
    End Sub

    <Fact>
    Public Sub DriveUseProgressBarIsFalseForADriveOfSizeZero()
        ' No drive set yet: free and total space are both zero.
        Dim oEnvironment As New GARRALINEnvironmentClass
        Using oBar As New ProgressBar, oLabel As New Label, oErrors As New ErrorProvider
            Assert.False(oEnvironment.DriveUseProgressBar(oBar, oLabel, oErrors))
        End Using
    End Sub

    <Fact>
    Public Sub AdapterNumberZeroGivesFailure()
        Dim oNetwork As New GARRALINNetworkClass
        oNetwork.Initialize()
        ' Adapters are numbered from 1, so 0 is out of range, and each getter answers "FAILURE"
        ' rather than throwing.
        oNetwork.SetNICNumberToWork = 0
        Assert.Equal("FAILURE", oNetwork.GetCurrentNICName)
        Assert.Equal("FAILURE", oNetwork.GetCurrentNICMAC)
        Assert.Equal("FAILURE", oNetwork.GetCurrentNICDNS3)
    End Sub

    <Fact>
    Public Sub IpAddressPastTheCountIsEmpty()
        Dim oNetwork As New GARRALINNetworkClass
        oNetwork.SetMachineName = Environment.MachineName
        ' An index past the count gives an empty string rather than an error, and the count itself
        ' stays within a sane range.
        Assert.Equal("", oNetwork.GetAnIpAddress(oNetwork.GetNumberOfIPs + 100))
        Assert.InRange(oNetwork.GetNumberOfIPs, 1, 100)
    End Sub

    <Fact>
    Public Sub LocalMACAddressIsOneOfThisMachinesAdapters()
        Dim sMAC As String = New GARRALINNetworkClass().GetLocalMACAddress
        Assert.Matches("^([0-9A-F]{2}:){5}[0-9A-F]{2}$", sMAC)
        ' GetPhysicalAddress.ToString writes the bytes with no separators, so the colons are
        ' stripped before comparing.
        Assert.Contains(sMAC.Replace(":", ""), NetworkInterface.GetAllNetworkInterfaces.Select(Function(n) n.GetPhysicalAddress.ToString))
    End Sub

    <Fact>
    Public Sub DecryptTurnsSpacesBackIntoPlusSigns()
        Dim oSecurity As New IHSsecurityClass
        Dim sCipher As String
        ' The cipher changes on each call, so this loops until one of them holds a plus sign.
        Do
            sCipher = oSecurity.Encrypt("Call the help desk", "workshop")
        Loop Until sCipher.Contains("+")
        ' A cipher whose plus signs have become spaces must still decrypt to the original text.
        Assert.Equal("Call the help desk", oSecurity.Decrypt(sCipher.Replace("+", " "), "workshop"))
    End Sub

    <Fact>
    Public Sub BadKeysAreReported()
        Dim oSecurity As New IHSsecurityClass
        ' A wrong key decrypts to "ERR", and a missing key gives a failure text rather than an
        ' exception.
        Assert.Equal("ERR", oSecurity.Decrypt(oSecurity.Encrypt("Call the help desk", "workshop"), "garage12"))
        Assert.StartsWith("Encryption failure: ", oSecurity.Encrypt("Call the help desk", Nothing))
    End Sub
End Class
