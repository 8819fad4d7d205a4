Imports System.Net.NetworkInformation

''' <summary>
''' One test a job, through the main form as the program shows it.
''' </summary>
Public Class MainFormTests

    Private Function ShowMainForm() As TechSupport
        Dim oForm As New TechSupport
        oForm.Show()
        ' Lets the messages queued by Show be handled, so the form is fully loaded before a test
        ' reads its controls.
        Application.DoEvents()
        Return oForm
    End Function

    <Fact>
    Public Sub StartFillsTheEnvironmentAndAdapterLists()
        Using oForm As TechSupport = ShowMainForm()
            ' Controls(name) finds only controls placed directly on the form, looked up by their
            ' Name.
            Dim lstEnvironment As ListBox = oForm.Controls("lstEnvironment")
            Assert.Contains("Machine name: " & Environment.MachineName, lstEnvironment.Items.Cast(Of String))
            Assert.Contains(lstEnvironment.Items.Cast(Of String), Function(s) s.StartsWith("IP address: "))
            Assert.Contains(lstEnvironment.Items.Cast(Of String), Function(s) s.StartsWith("MAC address: "))
            Dim lstNICs As ListBox = oForm.Controls("lstNICs")
            ' Load adds one entry for each adapter the framework reports, so the counts must match
            ' exactly.
            Assert.Equal(NetworkInterface.GetAllNetworkInterfaces.Length, lstNICs.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub DriveShowsItsUseOnTheBarAndLabel()
        Using oForm As TechSupport = ShowMainForm()
            Dim lstDrives As ListBox = oForm.Controls("lstDrives")
            ' Setting SelectedItem raises SelectedIndexChanged, which runs the drive handler; "/"
            ' is the root drive on Unix-like systems.
            lstDrives.SelectedItem = "/"
            Dim pbDrive As ProgressBar = oForm.Controls("pbDrive")
            Dim lblDrive As Label = oForm.Controls("lblDrive")
            ' The bar holds percent used and the label ends with the rest as percent free; a bar
            ' at 37 gives "(63% free)".
            Assert.InRange(pbDrive.Value, 1, 100)
            Assert.StartsWith("/-Fixed Drive-", lblDrive.Text)
            Assert.EndsWith(" (" & (100 - pbDrive.Value) & "% free)", lblDrive.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AdapterChoiceShowsItsDetails()
        Using oForm As TechSupport = ShowMainForm()
            Dim lstNICs As ListBox = oForm.Controls("lstNICs")
            ' Picking the last entry means adapter number Count, which checks the index-to-number
            ' offset at its upper end.
            lstNICs.SelectedIndex = lstNICs.Items.Count - 1
            Dim lstNICDetails As ListBox = oForm.Controls("lstNICDetails")
            Assert.Contains("Name: " & CStr(lstNICs.SelectedItem), lstNICDetails.Items.Cast(Of String))
            ' Eleven lines: ID, name, description, status, MAC, three gateways and three DNS
            ' servers.
            Assert.Equal(11, lstNICDetails.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub PingAnswersOrShowsWhyNot()
        Using oForm As TechSupport = ShowMainForm()
            Dim btnPing As Button = oForm.Controls("btnPing")
            Dim lblPing As Label = oForm.Controls("lblPing")
            oForm.Controls("txtHost").Text = "127.0.0.1"
            btnPing.PerformClick()
            ' The loopback address should always answer.
            Assert.StartsWith("OK--roundtrip time = ", lblPing.Text)
            ' An unspecified address throws in Ping.Send before anything is sent.
            oForm.Controls("txtHost").Text = "0.0.0.0"
            btnPing.PerformClick()
            ' The error text names the address and does not report success.
            Assert.Contains("0.0.0.0", lblPing.Text)
            Assert.DoesNotContain("OK", lblPing.Text)
        End Using
    End Sub

    <Fact>
    Public Sub EncryptThenDecryptGivesTheTextBack()
        Using oForm As TechSupport = ShowMainForm()
            Dim txtText As TextBox = oForm.Controls("txtText")
            txtText.Text = "Call the help desk at 555-0100"
            oForm.Controls("txtKey").Text = "workshop-one"
            CType(oForm.Controls("btnEncrypt"), Button).PerformClick()
            ' Kept so that a second encryption of the same text can be compared with it.
            Dim sFirstCipher As String = txtText.Text
            Assert.NotEqual("Call the help desk at 555-0100", sFirstCipher)
            CType(oForm.Controls("btnDecrypt"), Button).PerformClick()
            Assert.Equal("Call the help desk at 555-0100", txtText.Text)
            ' The same text never gives the same cipher text, and every character of the key counts.
            CType(oForm.Controls("btnEncrypt"), Button).PerformClick()
            ' The box held the plain text again after decrypting, so this is a fresh cipher of the
            ' same text and must not match the first one.
            Assert.NotEqual(sFirstCipher, txtText.Text)
            oForm.Controls("txtKey").Text = "workshop-two"
            CType(oForm.Controls("btnDecrypt"), Button).PerformClick()
            ' The keys differ only in their last characters, yet decrypting still fails with
            ' "ERR".
            Assert.Equal("ERR", txtText.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsHidesAndShowsTheSameInstanceAgain()
        Using oForm As TechSupport = ShowMainForm()
            Dim btnAbout As Button = oForm.Controls("btnAbout")
            btnAbout.PerformClick()
            Application.DoEvents()
            ' OpenForms can be indexed by a form's Name.
            Dim oAbout As Form = Application.OpenForms("AboutCatapultWorkshop")
            Assert.True(oAbout.Visible)
            ' This button hides the about form rather than closing it, so the instance stays in
            ' OpenForms.
            CType(oAbout.Controls("Button3"), Button).PerformClick()
            Assert.False(oAbout.Visible)
            btnAbout.PerformClick()
            Application.DoEvents()
            ' The second click must show the very same object, not a new form.
            Assert.Same(oAbout, Application.OpenForms("AboutCatapultWorkshop"))
            Assert.True(oAbout.Visible)
            ' Hidden here so the about form does not stay on screen after the test.
            oAbout.Hide()
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesTheForm()
        ' No Using block: the Exit button closes and disposes the form itself.
        Dim oForm As TechSupport = ShowMainForm()
        CType(oForm.Controls("btnExit"), Button).PerformClick()
        Assert.True(oForm.IsDisposed)
    End Sub
End Class
