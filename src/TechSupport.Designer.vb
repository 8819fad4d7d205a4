<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TechSupport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lstEnvironment = New System.Windows.Forms.ListBox
        Me.lstDrives = New System.Windows.Forms.ListBox
        Me.pbDrive = New System.Windows.Forms.ProgressBar
        Me.lblDrive = New System.Windows.Forms.Label
        Me.txtHost = New System.Windows.Forms.TextBox
        Me.btnPing = New System.Windows.Forms.Button
        Me.lblPing = New System.Windows.Forms.Label
        Me.lstNICs = New System.Windows.Forms.ListBox
        Me.lstNICDetails = New System.Windows.Forms.ListBox
        Me.lblText = New System.Windows.Forms.Label
        Me.txtText = New System.Windows.Forms.TextBox
        Me.lblKey = New System.Windows.Forms.Label
        Me.txtKey = New System.Windows.Forms.TextBox
        Me.btnEncrypt = New System.Windows.Forms.Button
        Me.btnDecrypt = New System.Windows.Forms.Button
        Me.btnAbout = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.epDrive = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.epDrive, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstEnvironment
        '
        Me.lstEnvironment.Location = New System.Drawing.Point(12, 12)
        Me.lstEnvironment.Name = "lstEnvironment"
        Me.lstEnvironment.Size = New System.Drawing.Size(360, 212)
        Me.lstEnvironment.TabIndex = 0
        '
        'lstDrives
        '
        Me.lstDrives.Location = New System.Drawing.Point(12, 236)
        Me.lstDrives.Name = "lstDrives"
        Me.lstDrives.Size = New System.Drawing.Size(110, 95)
        Me.lstDrives.TabIndex = 1
        '
        'pbDrive
        '
        Me.pbDrive.Location = New System.Drawing.Point(130, 236)
        Me.pbDrive.Name = "pbDrive"
        Me.pbDrive.Size = New System.Drawing.Size(242, 23)
        Me.pbDrive.TabIndex = 2
        '
        'lblDrive
        '
        Me.lblDrive.Location = New System.Drawing.Point(130, 266)
        Me.lblDrive.Name = "lblDrive"
        Me.lblDrive.Size = New System.Drawing.Size(242, 65)
        Me.lblDrive.TabIndex = 3
        '
        'txtHost
        '
        Me.txtHost.Location = New System.Drawing.Point(12, 345)
        Me.txtHost.Name = "txtHost"
        Me.txtHost.Size = New System.Drawing.Size(200, 20)
        Me.txtHost.TabIndex = 4
        '
        'btnPing
        '
        Me.btnPing.Location = New System.Drawing.Point(220, 343)
        Me.btnPing.Name = "btnPing"
        Me.btnPing.Size = New System.Drawing.Size(75, 23)
        Me.btnPing.TabIndex = 5
        Me.btnPing.Text = "&Ping"
        Me.btnPing.UseVisualStyleBackColor = True
        '
        'lblPing
        '
        Me.lblPing.Location = New System.Drawing.Point(12, 372)
        Me.lblPing.Name = "lblPing"
        Me.lblPing.Size = New System.Drawing.Size(360, 36)
        Me.lblPing.TabIndex = 6
        '
        'lstNICs
        '
        Me.lstNICs.Location = New System.Drawing.Point(388, 12)
        Me.lstNICs.Name = "lstNICs"
        Me.lstNICs.Size = New System.Drawing.Size(360, 82)
        Me.lstNICs.TabIndex = 7
        '
        'lstNICDetails
        '
        Me.lstNICDetails.Location = New System.Drawing.Point(388, 100)
        Me.lstNICDetails.Name = "lstNICDetails"
        Me.lstNICDetails.Size = New System.Drawing.Size(360, 147)
        Me.lstNICDetails.TabIndex = 8
        '
        'lblText
        '
        Me.lblText.Location = New System.Drawing.Point(388, 262)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(40, 20)
        Me.lblText.TabIndex = 9
        Me.lblText.Text = "Text:"
        '
        'txtText
        '
        Me.txtText.Location = New System.Drawing.Point(430, 259)
        Me.txtText.Name = "txtText"
        Me.txtText.Size = New System.Drawing.Size(318, 20)
        Me.txtText.TabIndex = 10
        '
        'lblKey
        '
        Me.lblKey.Location = New System.Drawing.Point(388, 288)
        Me.lblKey.Name = "lblKey"
        Me.lblKey.Size = New System.Drawing.Size(40, 20)
        Me.lblKey.TabIndex = 11
        Me.lblKey.Text = "Key:"
        '
        'txtKey
        '
        Me.txtKey.Location = New System.Drawing.Point(430, 285)
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(150, 20)
        Me.txtKey.TabIndex = 12
        '
        'btnEncrypt
        '
        Me.btnEncrypt.Location = New System.Drawing.Point(590, 283)
        Me.btnEncrypt.Name = "btnEncrypt"
        Me.btnEncrypt.Size = New System.Drawing.Size(75, 23)
        Me.btnEncrypt.TabIndex = 13
        Me.btnEncrypt.Text = "&Encrypt"
        Me.btnEncrypt.UseVisualStyleBackColor = True
        '
        'btnDecrypt
        '
        Me.btnDecrypt.Location = New System.Drawing.Point(673, 283)
        Me.btnDecrypt.Name = "btnDecrypt"
        Me.btnDecrypt.Size = New System.Drawing.Size(75, 23)
        Me.btnDecrypt.TabIndex = 14
        Me.btnDecrypt.Text = "&Decrypt"
        Me.btnDecrypt.UseVisualStyleBackColor = True
        '
        'btnAbout
        '
        Me.btnAbout.Location = New System.Drawing.Point(388, 349)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(75, 59)
        Me.btnAbout.TabIndex = 15
        Me.btnAbout.Text = "&About"
        Me.btnAbout.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(693, 349)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(55, 59)
        Me.btnExit.TabIndex = 16
        Me.btnExit.Image = Global.TechSupport.My.Resources.Resources.WAYOUT
        Me.btnExit.Text = "E&xit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'epDrive
        '
        Me.epDrive.ContainerControl = Me
        '
        'TechSupport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 420)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnAbout)
        Me.Controls.Add(Me.btnDecrypt)
        Me.Controls.Add(Me.btnEncrypt)
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.lblKey)
        Me.Controls.Add(Me.txtText)
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.lstNICDetails)
        Me.Controls.Add(Me.lstNICs)
        Me.Controls.Add(Me.lblPing)
        Me.Controls.Add(Me.btnPing)
        Me.Controls.Add(Me.txtHost)
        Me.Controls.Add(Me.lblDrive)
        Me.Controls.Add(Me.pbDrive)
        Me.Controls.Add(Me.lstDrives)
        Me.Controls.Add(Me.lstEnvironment)
        Me.Name = "TechSupport"
        Me.Text = "Catapult Tech Support Workshop"
        CType(Me.epDrive, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstEnvironment As System.Windows.Forms.ListBox
    Friend WithEvents lstDrives As System.Windows.Forms.ListBox
    Friend WithEvents pbDrive As System.Windows.Forms.ProgressBar
    Friend WithEvents lblDrive As System.Windows.Forms.Label
    Friend WithEvents txtHost As System.Windows.Forms.TextBox
    Friend WithEvents btnPing As System.Windows.Forms.Button
    Friend WithEvents lblPing As System.Windows.Forms.Label
    Friend WithEvents lstNICs As System.Windows.Forms.ListBox
    Friend WithEvents lstNICDetails As System.Windows.Forms.ListBox
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents txtText As System.Windows.Forms.TextBox
    Friend WithEvents lblKey As System.Windows.Forms.Label
    Friend WithEvents txtKey As System.Windows.Forms.TextBox
    Friend WithEvents btnEncrypt As System.Windows.Forms.Button
    Friend WithEvents btnDecrypt As System.Windows.Forms.Button
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents epDrive As System.Windows.Forms.ErrorProvider
End Class
