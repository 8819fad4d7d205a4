''' <summary>
''' A form that gathers facts about this machine, its drives and its network adapters, and offers a
''' ping and text encryption. The three helper objects live as long as the form, and the network
''' helper keeps state between calls: it needs a machine name before its IP getters, and Initialize
''' before its adapter getters. SetNICNumberToWork then decides which adapter every GetCurrentNIC
''' getter reports. Load fills the three lists. Choosing a drive or an adapter reads that one item's
''' details, and the buttons pass text boxes to the helpers and write back what they return.
''' </summary>
Public Class TechSupport

    Private oEnvironment As New GARRALINEnvironmentClass
    ''' <summary>
    ''' Shared by the load, adapter and ping handlers, so the machine name and adapter number set by
    ''' one stay in force for the next.
    ''' </summary>
    Private oNetwork As New GARRALINNetworkClass
    Private oSecurity As New IHSsecurityClass

    Private Sub TechSupport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With lstEnvironment.Items
            .Add("Machine name: " & oEnvironment.MachineName)
            .Add("User name: " & oEnvironment.UserName)
            .Add("Domain: " & oEnvironment.DomainName)
            .Add("User domain: " & oEnvironment.UserDomainName)
            .Add("OS version: " & oEnvironment.OSversion)
            .Add("System directory: " & oEnvironment.SystemDir)
            ' If reading the root directory throws, its message is listed in place of the value
            ' and the rest of the list still fills.
            Try
                .Add("System root: " & oEnvironment.SystemRootDir)
            Catch ex As Exception
                .Add("System root: " & ex.Message)
            End Try
            .Add("Shutdown begun: " & oEnvironment.HasShutDownBegun)
            ' GetFirstIP, GetNumberOfIPs and GetNextIP all work on the machine name set here, so
            ' it must come first.
            oNetwork.SetMachineName = oEnvironment.MachineName
            .Add("IP address: " & oNetwork.GetFirstIP)
            ' Address 1 came from GetFirstIP, and each later one is chosen through NextIPToGet
            ' before it is read. With three addresses the loop runs for 2 and 3; with one it does
            ' not run.
            For nIP As Int16 = 2 To oNetwork.GetNumberOfIPs
                oNetwork.NextIPToGet = nIP
                .Add("IP address: " & oNetwork.GetNextIP)
            Next
            .Add("MAC address: " & oNetwork.GetLocalMACAddress)
        End With
        For Each diDrive As System.IO.DriveInfo In System.IO.DriveInfo.GetDrives
            lstDrives.Items.Add(diDrive.Name)
        Next
        ' Selecting index 0 raises SelectedIndexChanged, so the first drive's use shows at once;
        ' with no drives nothing is selected.
        If lstDrives.Items.Count > 0 Then lstDrives.SelectedIndex = 0
        oNetwork.Initialize()
        ' Adapters are numbered from 1, so the list's order matches that numbering and index i is
        ' adapter i+1.
        For nNIC As Int16 = 1 To oNetwork.GetNumberOfNICS
            oNetwork.SetNICNumberToWork = nNIC
            lstNICs.Items.Add(oNetwork.GetCurrentNICName)
        Next
    End Sub

    Private Sub lstDrives_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDrives.SelectedIndexChanged
        oEnvironment.SetDriveForInfo = lstDrives.SelectedItem
        ' A False result means the drive's size could not be used (for example a size of zero),
        ' and the label is overwritten to say so.
        If Not oEnvironment.DriveUseProgressBar(pbDrive, lblDrive, epDrive) Then
            lblDrive.Text = lstDrives.SelectedItem & " could not be read"
        End If
    End Sub

    Private Sub lstNICs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstNICs.SelectedIndexChanged
        ' Converts the 0-based list index to the 1-based adapter number. If the selection is
        ' cleared the index is -1, which gives adapter 0, and the getters then return "FAILURE".
        oNetwork.SetNICNumberToWork = lstNICs.SelectedIndex + 1
        lstNICDetails.Items.Clear()
        lstNICDetails.Items.AddRange(New String() {"ID: " & oNetwork.GetCurrentNICID, _
            "Name: " & oNetwork.GetCurrentNICName, "Description: " & oNetwork.GetCurrentNICDescription, _
            "Status: " & oNetwork.GetCurrentNICStatus, "MAC: " & oNetwork.GetCurrentNICMAC, _
            "Gateway 1: " & oNetwork.GetCurrentNICGateway1, "Gateway 2: " & oNetwork.GetCurrentNICGateway2, _
            "Gateway 3: " & oNetwork.GetCurrentNICGateway3, "DNS 1: " & oNetwork.GetCurrentNICDNS1, _
            "DNS 2: " & oNetwork.GetCurrentNICDNS2, "DNS 3: " & oNetwork.GetCurrentNICDNS3})
    End Sub

    Private Sub btnPing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPing.Click
        Try
            oNetwork.SetIPAddressToPing = txtHost.Text
            lblPing.Text = oNetwork.DoPing
        Catch ex As Exception
            lblPing.Text = ex.Message
        End Try
    End Sub

    Private Sub btnEncrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncrypt.Click
        ' The cipher text differs on each run, so only Decrypt with the same key turns it back. A
        ' missing key gives a text beginning "Encryption failure: ".
        txtText.Text = oSecurity.Encrypt(txtText.Text, txtKey.Text)
    End Sub

    Private Sub btnDecrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDecrypt.Click
        ' A wrong key puts "ERR" in the text box in place of the text.
        txtText.Text = oSecurity.Decrypt(txtText.Text, txtKey.Text)
    End Sub

    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        ' My.Forms keeps one default instance, so a form hidden earlier is shown again rather than
        ' created anew.
        My.Forms.AboutCatapultWorkshop.Show()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' A form opened with Show is disposed when closed.
        Me.Close()
    End Sub
End Class
