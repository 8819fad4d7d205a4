' Wraps System.Environment and System.IO.DriveInfo for a Windows Forms caller. The read-only
' properties pass machine, user and OS details straight through, and the system root is derived
' from the system directory. Setting SetDriveForInfo stores a drive path and reads its DriveInfo
' into private fields, which the exact-space, format, name, label and type properties then return.
' The friendly space properties re-read the drive before formatting. DriveUseProgressBar reads
' those fields, so SetDriveForInfo must be set first; it then fills a progress bar and label with
' usage and flags nearly full drives through an ErrorProvider.
Imports System.Environment, System.IO

Public Class GARRALINEnvironmentClass

    'Friendly properties.
    Public ReadOnly Property SystemDir() As String
        Get
            Return SystemDirectory
        End Get
    End Property
    Public ReadOnly Property SystemRootDir() As String
        Get
            Return GetSysRoot()
        End Get
    End Property
    Public ReadOnly Property MachineName() As String
        Get
            Return System.Environment.MachineName
        End Get
    End Property
    ''' <summary>
    ''' DomainName and UserDomainName both return the same UserDomainName value.
    ''' </summary>
    Public ReadOnly Property DomainName() As String
        Get
            Return System.Environment.UserDomainName
        End Get
    End Property
    Public ReadOnly Property UserDomainName() As String
        Get
            Return System.Environment.UserDomainName
        End Get
    End Property
    Public ReadOnly Property UserName() As String
        Get
            Return System.Environment.UserName
        End Get
    End Property
    Public ReadOnly Property HasShutDownBegun() As Boolean
        Get
            Return System.Environment.HasShutdownStarted
        End Get
    End Property
    Public ReadOnly Property OSversion() As String
        Get
            Return System.Environment.OSVersion.ToString
        End Get
    End Property

    'Private methods.
    Private Function GetSysRoot() As String
        ' Cuts the system directory at its second backslash, e.g. "C:\Windows\system32": the first
        ' "\" is at 3, so the search restarts at 4 and finds 11, and Mid keeps 10 characters,
        ' "C:\Windows".
        Dim lPosition As Int16
        Dim sHLD As String
        sHLD = SystemDir
        lPosition = CType(InStr(System.Environment.SystemDirectory, "\") + 1, Short)
        lPosition = CType(InStr(lPosition, System.Environment.SystemDirectory, "\"), Short)
        Return Mid(sHLD, 1, lPosition - 1)
    End Function
    
    'Public Drive Information.
    Private sGetInfoOnDrive As String
    ''' <summary>
    ''' Setting the drive reads DriveInfo at once, so every drive field reflects the drive as it was
    ''' at that moment.
    ''' </summary>
    Public WriteOnly Property SetDriveForInfo() As String
        Set(ByVal Value As String)
            sGetInfoOnDrive = Value
            GetDriveInfo()
        End Set
    End Property
    Public ReadOnly Property GetExactAvailableDriveSpace() As Long
        Get
            Return lDriveAvailFreeSpace
        End Get
    End Property
    Public ReadOnly Property GetExactTotalDriveSpace() As Long
        Get
            Return lDriveTotalSpace
        End Get
    End Property
    Public ReadOnly Property GetFriendlyAvailableDriveSpace() As String
        Get
            Return ADS()
        End Get
    End Property
    Public ReadOnly Property GetFriendlyTotalDriveSpace() As String
        Get
            Return TDS()
        End Get
    End Property
    Public ReadOnly Property GetDriveFormat() As String
        Get
            Return sDriveFormat
        End Get
    End Property
    Public ReadOnly Property getDriveName() As String
        Get
            Return sDriveName
        End Get
    End Property
    Public ReadOnly Property GetDriveVolumeLabel() As String
        Get
            Return sDriveVolLabel
        End Get
    End Property
    Public ReadOnly Property getDriveType() As String
        Get
            Return nDriveType
        End Get
    End Property
    ''' <summary>
    ''' These fields are filled only by GetDriveInfo and stay at their defaults until a drive is
    ''' set.
    ''' </summary>
    Private lDriveAvailFreeSpace As Long
    Private lDriveTotalSpace As Long
    Private sDriveFormat As String
    Private sDriveName As String
    Private sDriveVolLabel As String
    ''' <summary>
    ''' Holds the DriveType enum's numeric value as text, e.g. "3" for a fixed drive.
    ''' </summary>
    Private nDriveType As String
    Private sDriveTypesFriendly(6) As String
    'Private Methods.
    Private Sub GetDriveInfo()
        ' Reading space, format or label on a drive that is not ready throws IOException, which
        ' reaches whoever triggered the read.
        Dim diDriveInfo As New DriveInfo(sGetInfoOnDrive)
        lDriveAvailFreeSpace = diDriveInfo.AvailableFreeSpace
        lDriveTotalSpace = diDriveInfo.TotalSize
        sDriveFormat = diDriveInfo.DriveFormat
        sDriveName = diDriveInfo.Name
        sDriveVolLabel = diDriveInfo.VolumeLabel
        nDriveType = CStr(CInt(diDriveInfo.DriveType))
    End Sub
    ''' <summary>
    ''' Re-reads the drive so the friendly value is current, while the exact-space properties return
    ''' whatever the last read stored.
    ''' </summary>
    Private Function ADS() As String
        GetDriveInfo()
        Return FormatSpaceFriendly(lDriveAvailFreeSpace)
    End Function
    Private Function TDS() As String
        GetDriveInfo()
        Return FormatSpaceFriendly(lDriveTotalSpace)
    End Function
    ''' <summary>
    ''' Picks the unit by digit count in powers of 1000 and drops the trailing digits without
    ''' rounding: 999 gives "999 bytes", 4096 gives "4 KB", and 1234567890 (10 digits) keeps 10-9=1
    ''' digit for "1 GB".
    ''' </summary>
    Public Function FormatSpaceFriendly(ByVal lValue As Long) As String
        'This is a little ugly but it works!
        Dim sStorageTypeLine As String
        sStorageTypeLine = ""
        Dim lValueText As String
        lValueText = ""
        Dim lValueLength As Int16
        lValueLength = CType(Len(lValue.ToString), Int16)
        lValueText = lValue.ToString
        If Len(lValueText) <= 3 Then
            sStorageTypeLine = lValueText + " bytes"
            Return sStorageTypeLine
        ElseIf Len(lValueText) <= 6 Then
            sStorageTypeLine = Mid(lValueText, 1, lValueLength - 3) + " KB"
            Return sStorageTypeLine
        ElseIf Len(lValueText) <= 9 Then
            sStorageTypeLine = Mid(lValueText, 1, lValueLength - 6) + " MB"
            Return sStorageTypeLine
        ElseIf Len(lValueText) <= 12 Then
            sStorageTypeLine = Mid(lValueText, 1, lValueLength - 9) + " GB"
            Return sStorageTypeLine
        Else
            sStorageTypeLine = Mid(lValueText, 1, lValueLength - 12) + " TB"
            Return sStorageTypeLine
        End If
    End Function
    Public Function DriveUseProgressBar(ByRef PBar As System.Windows.Forms.ProgressBar, ByRef LabPBar As System.Windows.Forms.Label, ByRef EP As System.Windows.Forms.ErrorProvider) As Boolean
  
        'Pass label 'LabPBar' by reference.
        'Get the friendly value for the drive type for the label's Text property.
        Try
            'First Reset the progress bar in case this is not the first call to use the progress bar.
            EP.SetError(PBar, "")
            ' The bar is reset to green with a cleared error on every call, so a previous red
            ' warning does not carry over.
            PBar.Minimum = 0
            PBar.Maximum = 100
            PBar.ForeColor = Color.Green
            PBar.BackColor = Color.LightGreen
            Dim nPercentUsed As Object
            ' Percent used is 100 minus the free fraction, e.g. 25 GB free of 100 GB gives 75. A
            ' zero total makes the integer conversion throw, and the Catch turns that into False.
            nPercentUsed = CInt(100 - (Me.GetExactAvailableDriveSpace / Me.GetExactTotalDriveSpace) * 100)
            ' Above 90% used means under 10% free. CDFS drives stay green with no error.
            If nPercentUsed > 90 Then
                'Then make it pretty red and warn the user.
                If Me.GetDriveFormat = "CDFS" Then
                Else
                    PBar.ForeColor = Color.Red
                    EP.SetError(PBar, "Less than 10% available space remains")
                End If
            End If
            PBar.Value = CType(nPercentUsed, Integer)
            Dim sAddOn As String = GetDriveTypeFriendly
            ' Builds text such as "C:\-Fixed Drive-25 GB free of 100 GB (25% free)", using the
            ' path exactly as it was set.
            LabPBar.Text = sGetInfoOnDrive & "-" & sAddOn & "-" & FormatSpaceFriendly(lDriveAvailFreeSpace) & " free of " & _
                FormatSpaceFriendly(lDriveTotalSpace) & " (" & (100 - nPercentUsed).ToString & "% free)"
            PBar.Visible = True
            LabPBar.Visible = True
        Catch
            Return False
        End Try
        Return True
    End Function

    'GenProgressBar properties
    Public ReadOnly Property GetDriveTypeFriendly() As String
        Get
            'This may need some work since I have not always had an opportunity for testing on the odd drive types.
            Select Case nDriveType
                ' The case numbers follow the System.IO.DriveType enum order that GetDriveInfo
                ' stored as text.
                Case 0
                    Return "Unknown"
                Case 1
                    Return "No volume mounted???"
                Case 2
                    Return "Removable Drive"
                Case 3
                    Return "Fixed Drive"
                Case 4
                    Return "Network Drive"
                Case 5
                    Return "CD/DVD Drive"
                Case 6
                    Return "Ramdisk"
                Case Else
                    Return "Unknown"
            End Select
        End Get
    End Property
       
End Class
